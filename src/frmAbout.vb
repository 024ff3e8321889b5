Partial Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    'Shows the form without blocking the main window and brings it to the front.
    Public Sub ShowForm()
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblProduct.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
