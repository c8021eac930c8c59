''' <summary>
''' Licence dialog opened by winObj.callLicense. It shows the machine code and stores the
''' registration code typed in; it makes and checks no key.
''' </summary>
Public Class frmLicense

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text.Trim() = "" Then Return
        My.Settings.LicenseKey = TextBox1.Text.Trim()
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
