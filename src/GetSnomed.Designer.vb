<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetSnomed
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetSnomed))
        Me.txtContains = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.fgAvailableCodes = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pbSearch = New System.Windows.Forms.Button
        Me.pbSelect = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.txtContains2 = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtContains3 = New Melralin.Solutions.swWindowControls.swTextBox
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgAvailableCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbSelect)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 513)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbSelect, 0)
        '
        'txtContains
        '
        Me.txtContains.BackColor = System.Drawing.SystemColors.Window
        Me.txtContains.Location = New System.Drawing.Point(187, 12)
        Me.txtContains.Name = "txtContains"
        Me.txtContains.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContains.Size = New System.Drawing.Size(403, 24)
        Me.txtContains.TabIndex = 7
        Me.txtContains.Z_Val_FieldReference = Nothing
        Me.txtContains.Z_Val_MaskEdit = ""
        Me.txtContains.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtContains.Z_Val_Required = False
        Me.txtContains.Z_Val_ShowErrorIcon = False
        Me.txtContains.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.[Default]
        Me.txtContains.Z_Val_ValidText = Nothing
        Me.txtContains.ZColumnName = ""
        Me.txtContains.ZControlId = 0
        Me.txtContains.ZDataType = Nothing
        Me.txtContains.ZIsKey = False
        Me.txtContains.ZNotesMiscKey = False
        Me.txtContains.ZScreenPartId = 0
        Me.txtContains.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(91, 12)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(80, 24)
        Me.SwLabel2.TabIndex = 6
        Me.SwLabel2.Text = "Contains:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'fgAvailableCodes
        '
        Me.fgAvailableCodes.AllowEditing = False
        Me.fgAvailableCodes.ColumnInfo = resources.GetString("fgAvailableCodes.ColumnInfo")
        Me.fgAvailableCodes.ExtendLastCol = True
        Me.fgAvailableCodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgAvailableCodes.Location = New System.Drawing.Point(94, 102)
        Me.fgAvailableCodes.Name = "fgAvailableCodes"
        Me.fgAvailableCodes.Rows.Count = 1
        Me.fgAvailableCodes.Rows.DefaultSize = 25
        Me.fgAvailableCodes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgAvailableCodes.Size = New System.Drawing.Size(793, 405)
        Me.fgAvailableCodes.StyleInfo = resources.GetString("fgAvailableCodes.StyleInfo")
        Me.fgAvailableCodes.TabIndex = 90
        '
        'pbSearch
        '
        Me.pbSearch.Location = New System.Drawing.Point(614, 6)
        Me.pbSearch.Name = "pbSearch"
        Me.pbSearch.Size = New System.Drawing.Size(114, 36)
        Me.pbSearch.TabIndex = 91
        Me.pbSearch.Text = "Search"
        Me.pbSearch.UseVisualStyleBackColor = True
        '
        'pbSelect
        '
        Me.pbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbSelect.Location = New System.Drawing.Point(8, 207)
        Me.pbSelect.Name = "pbSelect"
        Me.pbSelect.Size = New System.Drawing.Size(64, 64)
        Me.pbSelect.TabIndex = 3
        Me.pbSelect.Text = "Select"
        Me.pbSelect.ZControlId = 0
        '
        'txtContains2
        '
        Me.txtContains2.BackColor = System.Drawing.SystemColors.Window
        Me.txtContains2.Location = New System.Drawing.Point(187, 42)
        Me.txtContains2.Name = "txtContains2"
        Me.txtContains2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContains2.Size = New System.Drawing.Size(403, 24)
        Me.txtContains2.TabIndex = 92
        Me.txtContains2.Z_Val_FieldReference = Nothing
        Me.txtContains2.Z_Val_MaskEdit = ""
        Me.txtContains2.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtContains2.Z_Val_Required = False
        Me.txtContains2.Z_Val_ShowErrorIcon = False
        Me.txtContains2.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.[Default]
        Me.txtContains2.Z_Val_ValidText = Nothing
        Me.txtContains2.ZColumnName = ""
        Me.txtContains2.ZControlId = 0
        Me.txtContains2.ZDataType = Nothing
        Me.txtContains2.ZIsKey = False
        Me.txtContains2.ZNotesMiscKey = False
        Me.txtContains2.ZScreenPartId = 0
        Me.txtContains2.ZTableName = Nothing
        '
        'txtContains3
        '
        Me.txtContains3.BackColor = System.Drawing.SystemColors.Window
        Me.txtContains3.Location = New System.Drawing.Point(187, 72)
        Me.txtContains3.Name = "txtContains3"
        Me.txtContains3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContains3.Size = New System.Drawing.Size(403, 24)
        Me.txtContains3.TabIndex = 93
        Me.txtContains3.Z_Val_FieldReference = Nothing
        Me.txtContains3.Z_Val_MaskEdit = ""
        Me.txtContains3.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtContains3.Z_Val_Required = False
        Me.txtContains3.Z_Val_ShowErrorIcon = False
        Me.txtContains3.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.[Default]
        Me.txtContains3.Z_Val_ValidText = Nothing
        Me.txtContains3.ZColumnName = ""
        Me.txtContains3.ZControlId = 0
        Me.txtContains3.ZDataType = Nothing
        Me.txtContains3.ZIsKey = False
        Me.txtContains3.ZNotesMiscKey = False
        Me.txtContains3.ZScreenPartId = 0
        Me.txtContains3.ZTableName = Nothing
        '
        'GetSnomed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 513)
        Me.Controls.Add(Me.txtContains3)
        Me.Controls.Add(Me.txtContains2)
        Me.Controls.Add(Me.pbSearch)
        Me.Controls.Add(Me.fgAvailableCodes)
        Me.Controls.Add(Me.txtContains)
        Me.Controls.Add(Me.SwLabel2)
        Me.Name = "GetSnomed"
        Me.Text = "Get Snomed"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.txtContains, 0)
        Me.Controls.SetChildIndex(Me.fgAvailableCodes, 0)
        Me.Controls.SetChildIndex(Me.pbSearch, 0)
        Me.Controls.SetChildIndex(Me.txtContains2, 0)
        Me.Controls.SetChildIndex(Me.txtContains3, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgAvailableCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtContains As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents fgAvailableCodes As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pbSearch As System.Windows.Forms.Button
    Friend WithEvents pbSelect As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents txtContains2 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtContains3 As Melralin.Solutions.swWindowControls.swTextBox
End Class
