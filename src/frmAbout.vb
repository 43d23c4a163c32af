''' <summary>
''' Shows the program's title, version and copyright line. The title and copyright are read from
''' frmTransIn's caption and its Setup tab label when the form loads, and the version comes from
''' gsVersion. Done hides the form, as on the species lists.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = frmTransIn.Text
        lblVersion.Text = gsVersion
        lblCopyright.Text = frmTransIn.lblIXVAROCopyright.Text
    End Sub

    Private Sub MenuDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDone.Click
        Me.Hide()
    End Sub

End Class
