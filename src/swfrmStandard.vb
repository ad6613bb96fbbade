Namespace Global.Melralin.Solutions.swfrmStandard
    ''' <summary>The standard form: command buttons in a panel down the left side, Close among them.</summary>
    Public Class swfrmStandard
        Inherits Form

        Friend WithEvents pnlStandard As New Panel With {.Dock = DockStyle.Left, .Width = 80}
        Friend WithEvents swButtonClose As New Melralin.Solutions.swWindowControls.swButtonGeneric With {
            .Name = "swButtonClose", .Text = "Close", .Location = New Point(8, 8), .Size = New Size(64, 64)}
        Friend myDataset As New DataSet

        Public Sub New()
            pnlStandard.Controls.Add(swButtonClose)
            Controls.Add(pnlStandard)
        End Sub

        Private Sub swButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles swButtonClose.Click
            Close()
        End Sub
    End Class
End Namespace
