' Stand-in for ComponentOne's C1FlexGrid, which no registry here serves: only the members that
' GetSnomed uses, handing display and selection on to a Windows Forms DataGridView inside it.
' Row 0 is the fixed header row (the DataGridView's column headers); data row n is the view's row n - 1.
' ColumnInfo is read in its plainest form: the column captions separated by "|". StyleInfo is kept, not applied.
Imports System.ComponentModel

Public Enum SelectionModeEnum
    Row
End Enum

Public Class C1FlexGrid
    Inherits Control
    Implements ISupportInitialize

    Private ReadOnly view As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .MultiSelect = False}

    Public Sub New()
        Rows = New RowCollection(view)
        Controls.Add(view)
    End Sub

    Public ReadOnly Property Rows As RowCollection
    Public Property StyleInfo As String
    Public Property ExtendLastCol As Boolean

    Public WriteOnly Property AllowEditing As Boolean
        Set(ByVal value As Boolean)
            view.ReadOnly = Not value
        End Set
    End Property

    Public WriteOnly Property ColumnInfo As String
        Set(ByVal value As String)
            view.Columns.Clear()
            For Each caption As String In value.Split("|"c)
                view.Columns.Add(caption, caption)
            Next
        End Set
    End Property

    Public WriteOnly Property SelectionMode As SelectionModeEnum
        Set(ByVal value As SelectionModeEnum)
            view.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Set
    End Property

    ''' <summary>The current row; below 1 when no data row is current.</summary>
    Public ReadOnly Property Row As Integer
        Get
            If view.CurrentCell Is Nothing Then Return -1
            Return view.CurrentCell.RowIndex + 1
        End Get
    End Property

    Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As Object
        Get
            Return view.Rows(row - 1).Cells(col).Value
        End Get
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        If ExtendLastCol AndAlso view.ColumnCount > 0 Then
            view.Columns(view.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If
    End Sub
End Class

Public Class RowCollection
    Private ReadOnly view As DataGridView

    Friend Sub New(ByVal view As DataGridView)
        Me.view = view
    End Sub

    ''' <summary>The rows, the fixed header row included.</summary>
    Public Property Count As Integer
        Get
            Return view.RowCount + 1
        End Get
        Set(ByVal value As Integer)
            view.RowCount = value - 1
        End Set
    End Property

    Public WriteOnly Property DefaultSize As Integer
        Set(ByVal value As Integer)
            view.RowTemplate.Height = value
        End Set
    End Property

    Public Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
        For i As Integer = 1 To count
            view.Rows.RemoveAt(index - 1)
        Next
    End Sub

    Public Function Add() As Row
        Return New Row(view.Rows(view.Rows.Add()))
    End Function
End Class

Public Class Row
    Private ReadOnly viewRow As DataGridViewRow

    Friend Sub New(ByVal viewRow As DataGridViewRow)
        Me.viewRow = viewRow
    End Sub

    Default Public WriteOnly Property Item(ByVal col As Integer) As Object
        Set(ByVal value As Object)
            viewRow.Cells(col).Value = value
        End Set
    End Property
End Class
