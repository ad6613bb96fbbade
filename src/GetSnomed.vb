' Lets the user search SNOMED concepts by up to three fragments of their fully specified name and
' pick one. The constructor sets the starting code and, for the "FAM" code, a default search term.
' The search handler fills the grid from the database. The select handler copies the chosen row
' into the public SNOMEDCode and Description fields and closes the form, so callers read those
' fields afterwards.
Imports Melralin.Solutions.swdbhelper.dbHelper
Imports System.Data.SqlClient
Imports System.Data
Imports Microsoft.VisualBasic
Imports melralin.solutions.globals.swglobals

Public Class GetSnomed
    Public SNOMEDCode As Long
    Public Description As String = ""
    Public Sub New(ByVal ICDCode As String, ByVal ICDDescription As String, ByRef SNOMED As Long)
        '' acquire snomed
        InitializeComponent()

        If ICDCode = "FAM" Then
            txtContains.Text = "Family History"
        ElseIf ICDCode <> "" Then
            Me.Text = Me.Text & " for ICD: " & ICDCode & " " & ICDDescription
        End If

        ' Only the value is copied, because later picks update this field and never the caller's
        ' ByRef variable.
        SNOMEDCode = SNOMED
    End Sub

    Private Sub pbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSearch.Click
        Dim row As C1.Win.C1FlexGrid.Row

        Dim drSnomed As SqlDataReader

        Dim sSql2 As String
        Dim sqlParams As New List(Of SqlParameter)

        '' get rid of data in flexgrid
        fgAvailableCodes.Rows.RemoveRange(1, fgAvailableCodes.Rows.Count - 1)

        ' Each filled extra box adds an AND condition. An empty first box gives '%%', which
        ' matches every non-null name.
        sSql2 = "select conceptid, FULLYSPECIFIEDNAME from codes..concepts where fullyspecifiedname like '%' + @contains1 + '%'"
        sqlParams.Add(New SqlParameter("@contains1", txtContains.Text))

        If txtContains2.Text <> "" Then
            sSql2 = sSql2 & " and fullyspecifiedname like '%' + @contains2 + '%'"
            sqlParams.Add(New SqlParameter("@contains2", txtContains2.Text))
        End If
        If txtContains3.Text <> "" Then
            sSql2 = sSql2 & " and fullyspecifiedname like '%' + @contains3 + '%'"
            sqlParams.Add(New SqlParameter("@contains3", txtContains3.Text))
        End If

        drSnomed = ExecuteReader(gDBConnection1, CommandType.Text, sSql2, sqlParams.ToArray())

        Do While drSnomed.Read()
            row = fgAvailableCodes.Rows.Add()
            row(0) = bigintNullToEmpty(drSnomed.Item("conceptid")).ToString
            row(1) = sNullToEmpty(drSnomed.Item("FULLYSPECIFIEDNAME"))
        Loop
        drSnomed.Close()
    End Sub

    Private Sub pbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSelect.Click
        ' Row 0 is the header, since clearing starts at row 1, so any row below 1 means nothing is
        ' selected.
        If fgAvailableCodes.Row < 1 Then
            MessageBox.Show("Please select a SNOMED code before trying continue.")
        Else
            ' Column 0 holds the concept id as text, which is converted implicitly to Long.
            SNOMEDCode = fgAvailableCodes.Item(fgAvailableCodes.Row, 0)
            Description = fgAvailableCodes.Item(fgAvailableCodes.Row, 1)
            Me.Close()
        End If
    End Sub
End Class
