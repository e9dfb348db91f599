''' <summary>
''' Runs the registration window: on load it shows the value of Common.SBId, and that label text
''' later becomes the ProductID sent with the application's major and minor version when a key is
''' requested online. Getting a key posts those values as form data through the embedded browser,
''' and falls back to opening them as a query string with xdg-open if navigation throws. Entering a
''' key runs the licensing dialog, stores its result in the shared Common.license, then restarts the
''' application on a valid license or uninstalls and clears an invalid one.
''' </summary>
Public Class RegistrationFormDesign

    Private Sub RegistrationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim c As New Common
        lblRegistration.Text = c.SBId
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnGetKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetKey.Click
        Try
            ' The body is the query string's bytes in the system default encoding; with version
            ' 3.1 it ends in Version=3.1.
            WebBrowser1.Navigate("http://www.product-registration.example/register.aspx", "_blank", _
                                System.Text.Encoding.Default.GetBytes(String.Format("ProductID={0}&Version={1}.{2}", lblRegistration.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)), "")
        Catch ex As Exception
            'if there is any kind of alternative browser control problem, just load the page in the standard browser
            System.Diagnostics.Process.Start("xdg-open", String.Format("http://www.product-registration.example/register.aspx?ProductID={0}&Version={1}.{2}", lblRegistration.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor))
        End Try
    End Sub

    Private Sub btnEnterKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterKey.Click
        'show Infralution licensing dialog for the user to enter their license
        Dim frmLic As New Infralution.Licensing.EncryptedLicenseInstallForm
        frmLic.TopMost = True
        ' The dialog receives the license file path and the current license, and its return value
        ' replaces the shared Common.license before isValidLicense is consulted.
        Common.license = frmLic.ShowDialog(Common.licenseFile, Common.license)
        'check if the user clicked Ok
        If Not Common.license Is Nothing Then
            If Common.isValidLicense() Then
                MsgBox("Thank-you for completing your registration." & vbNewLine & _
                           "Please click 'OK' to restart the application.", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "PelriLio Registration")
                ' Restart shuts this instance down and starts a new one, so startup runs again
                ' with the installed license.
                Application.Restart()
            Else
                Dim oLicenseProvider As New Infralution.Licensing.EncryptedLicenseProvider
                'remove the invalid license
                oLicenseProvider.UninstallLicense(Common.licenseFile)
                ' Clearing the shared field as well as the file stops later code in this process
                ' from seeing the rejected license.
                Common.license = Nothing
                MsgBox("The license key you have supplied is not valid for this PC." & vbNewLine & _
                       "Please click 'Get License Key Online' to register for a valid license." & vbNewLine & _
                       "Please contact support if you feel there has been an error.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, "Invalid license")
            End If

        End If
    End Sub

    Private Sub lnkDravevia_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkDravevia.Click
        ' Like the key fallback, this uses xdg-open rather than the embedded browser.
        System.Diagnostics.Process.Start("xdg-open", "http://www.vendor-site.example")
    End Sub
End Class
