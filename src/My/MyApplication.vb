Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.  This event is not raised if the application terminates abnormally.
    ' UnhandledException: Raised if the application encounters an unhandled exception.
    ' StartupNextInstance: Raised when launching a single-instance application and the application is already active. 
    ' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Prevents cross-thread call exceptions.
            Control.CheckForIllegalCrossThreadCalls = False

            ' Check the license file
            Dim licenseProvider As New Infralution.Licensing.EncryptedLicenseProvider()
            ' Returns Nothing when the licence file holds no valid licence. That is what starts
            ' the loop below.
            Common.license = licenseProvider.GetLicense("<EncryptedLicenseParameters>  <ProductName>PelriLio</ProductName>  <RSAKeyValue>    <Modulus>oUvw/Db77HNssB4I6ghB8nwRdHJV/aS42waHqIrPg3Nw8IEd3Ld0bmKWyi0HuZrZCAvoRQuMi4ka8oNCVBpgHZEEoDDoFieHuayF9WgJG7Vq3GjY3qlxs1QLaYuNde76rZXjCOTgqyBFPgYDFrmm4COzQgdAHlEJNeN3RVD6kZU=</Modulus>    <Exponent>AQAB</Exponent>  </RSAKeyValue>  <DesignSignature>jKN7NWH4ifvT3c64xqWQzJDS0YjJRLKHlXBAJ3Vgqr1N7WkUiixUN7P6yR3+yp/wDdbJipPuL9tDjXqJnzvDOytWT4RF70vM1s0UKaazahNrbx1ezrVDdnug9ULRAb97psLZ+IskdDIiYkWTJf/uElfvHVbGHF8YmULV0q+Wr9E=</DesignSignature>  <RuntimeSignature>GAnWIQTiPgGy5mcbMKL0FcPYeqlmyhBzNUdE/u9Q3D248W+986RnGJ1YtQyPBoPQmLcBZTFL9wQPP5mBpnO28tw14HvQXEov9tueeVU+XqjxV6Wn6lFmtxKYduxGUb0y5m7Pvch91Fv6pmlfM1XOp13uwZOdz0fNeXpkCKXhOqM=</RuntimeSignature>  <KeyStrength>7</KeyStrength></EncryptedLicenseParameters>", Common.licenseFile)

            ' Repeats the offer until a licence is installed. Only No (startup continues with no
            ' licence) and Abort (startup cancelled) leave early.
            While Common.license Is Nothing

                Dim licChk As New EvaluationForm
                Select Case licChk.ShowDialog(Application.OpenForms(0))
                    Case Windows.Forms.DialogResult.No
                        Exit While
                    Case Windows.Forms.DialogResult.Abort
                        ' Hides the splash screen first so it does not stay on screen after
                        ' startup is cancelled.
                        HideSplashScreen()
                        ' Cancelling Startup means the main form is never created and the
                        ' application exits.
                        e.Cancel = True
                        Exit While
                    Case Windows.Forms.DialogResult.Yes
                        Dim installer As New Infralution.Licensing.EncryptedLicenseInstallForm
                        installer.TopMost = True
                        ' The form receives the current licence and returns the one now in effect,
                        ' which replaces it.
                        Common.license = installer.ShowDialog(Common.licenseFile, Common.license)
                        If Common.isValidLicense Then
                            MsgBox("Thank-you for completing your registration." & vbNewLine & "Please click 'OK' to continue.", MsgBoxStyle.OkOnly, "PelriLio Registration")
                        Else
                            ' An installed key that fails the check is removed and cleared, so the
                            ' loop offers evaluation or registration again.
                            licenseProvider.UninstallLicense(Common.licenseFile)
                            Common.license = Nothing
                            MsgBox("The license key you have supplied is not valid for this PC." & vbNewLine & "Please go to the 'Help' menu, select 'Register' and then click 'Get License Key Online' to register for a valid license." & vbNewLine & "Please contact support if you feel there has been an error.", MsgBoxStyle.Exclamation, "Invalid license")
                        End If

                End Select
            End While
        End Sub

        ''' <summary>
        ''' Shows the error, then keeps the application running because ExitApplication is set to
        ''' False.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Error form

                e.ExitApplication = False
                Dim errorForm As New ErrorForm
                errorForm.TopMost = True
                errorForm.ex = e.Exception
                errorForm.txtError.Text = e.Exception.Message
                If e.Exception.InnerException IsNot Nothing Then
                    ' Adds only one level of inner exception.
                    errorForm.txtError.Text &= vbNewLine & e.Exception.InnerException.Message
                End If
                ' Puts the caret at the start so no text is highlighted when the form opens.
                errorForm.txtError.Select(0, 0)
                errorForm.btnClose.Focus()
                errorForm.ShowDialog()
                errorForm.Dispose()

        End Sub
    End Class
End Namespace
