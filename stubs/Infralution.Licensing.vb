' Stand-in for Infralution.Licensing: the licence provider, the key entry dialog, the licence type and
' the evaluation monitor. No key can be verified here, so no valid licence can ever be produced.
Namespace Infralution.Licensing

    ''' <summary>An installed licence. Nothing here can create one.</summary>
    Public Class EncryptedLicense
        Private Sub New()
        End Sub

        ''' <summary>Whether the licence is valid for the given registration ID; no key can be
        ''' verified here, so never.</summary>
        Public Function Validate(registrationId As String) As Boolean
            Return False
        End Function
    End Class

    Public Class EncryptedLicenseProvider
        ''' <summary>Reads the licence file; no key in it can be verified here, so it always returns Nothing.</summary>
        Public Function GetLicense(parameters As String, licenseFile As String) As EncryptedLicense
            If File.Exists(licenseFile) Then File.ReadAllText(licenseFile)
            Return Nothing
        End Function

        ''' <summary>Removes the licence file.</summary>
        Public Sub UninstallLicense(licenseFile As String)
            If File.Exists(licenseFile) Then File.Delete(licenseFile)
        End Sub
    End Class

    ''' <summary>Dialog where the user types a licence key. Every key is refused.</summary>
    Public Class EncryptedLicenseInstallForm
        Inherits Form

        Private txtKey As New TextBox With {.Location = New Point(12, 30), .Width = 360}
        Private lblMessage As New Label With {.Location = New Point(12, 58), .Size = New Size(360, 20), .ForeColor = Color.Red}
        Private WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(216, 84)}
        Private btnCancel As New Button With {.Text = "Cancel", .Location = New Point(297, 84), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "Install License"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(384, 118)
            Controls.Add(New Label With {.Text = "License key:", .Location = New Point(12, 10), .AutoSize = True})
            Controls.AddRange({txtKey, lblMessage, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        ''' <summary>Shows the dialog modally until the user cancels; returns no licence (Nothing).</summary>
        Public Overloads Function ShowDialog(licenseFile As String, license As EncryptedLicense) As EncryptedLicense
            MyBase.ShowDialog()
            Return Nothing
        End Function

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            lblMessage.Text = "This license key is not valid."
        End Sub
    End Class

    ''' <summary>Evaluation monitor; the program only declares a field of this type.</summary>
    Public Class EvaluationMonitor
    End Class

End Namespace
