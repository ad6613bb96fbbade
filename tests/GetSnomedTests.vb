Imports System.Reflection
Imports melralin.solutions.chirowrite.CWGlobals

Public Class GetSnomedTests
    Friend Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Runs act and returns the text of the message box that it shows, closing the box.</summary>
    Private Shared Function MessageShownBy(ByVal act As Action) As String
        Dim message As String = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        If box.GetType().Name = "MessageBoxForm" Then
                            message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                            timer.Stop()
                            box.Close()
                            Exit For
                        End If
                    Next
                End Sub
            timer.Start()
            act()
        End Using
        Return message
    End Function

    <Fact>
    Public Sub OpeningPutsTheIcdCodeInTheTitleAndSeedsTheSnomedCode()
        Using form As New GetSnomed("E11", "Type 2 diabetes", 1234)
            Assert.Equal("Get Snomed for ICD: E11 Type 2 diabetes", form.Text)
            Assert.Equal("", Find(form, "txtContains").Text)
            Assert.Equal(1234L, form.SNOMEDCode)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningForFamFillsTheSearchAndLeavesTheTitle()
        Using form As New GetSnomed("FAM", "ignored", 0)
            Assert.Equal("Get Snomed", form.Text)
            Assert.Equal("Family History", Find(form, "txtContains").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectWithNoDataRowAsksForOneAndLeavesTheFormOpen()
        Using form As New GetSnomed("", "", 77)
            form.Show()
            Dim message = MessageShownBy(Sub() CType(Find(form, "pbSelect"), Button).PerformClick())
            Assert.Equal("Please select a SNOMED code before trying continue.", message)
            Assert.True(form.Visible)
            Assert.Equal(77L, form.SNOMEDCode)
        End Using
    End Sub

    <Fact>
    Public Sub CloseEndsTheDialogAndKeepsTheGivenSnomedCode()
        Using form As New GetSnomed("E11", "", 1234)
            form.Show()
            CType(Find(form, "swButtonClose"), Button).PerformClick()
            Assert.False(form.Visible)
            Assert.Equal(1234L, form.SNOMEDCode)
            Assert.Equal("", form.Description)
        End Using
    End Sub
End Class
