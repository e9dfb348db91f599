''' <summary>
''' Shows an error that the program caught: a message, the details and a Close button.
''' </summary>
Public Class ErrorForm
    Inherits System.Windows.Forms.Form

    Public ex As Exception
    Friend WithEvents lblError As New Label
    Friend WithEvents txtError As New TextBox
    Friend WithEvents btnClose As New Button

    Public Sub New()
        Me.Text = "PelriLio Error"
        Me.ClientSize = New Size(480, 300)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        lblError.SetBounds(12, 12, 456, 36)
        lblError.Text = "An error has occurred."
        txtError.SetBounds(12, 52, 456, 200)
        txtError.Multiline = True
        txtError.ReadOnly = True
        txtError.ScrollBars = ScrollBars.Both
        ' The button's right edge is 393 + 75 = 468, the same as the label and text box (12 +
        ' 456), so all three share a 12-pixel right margin.
        btnClose.SetBounds(393, 262, 75, 26)
        btnClose.Text = "Close"
        Me.Controls.AddRange(New Control() {lblError, txtError, btnClose})
        ' With Close as the AcceptButton, pressing Enter raises its Click, so btnClose_Click
        ' closes the form just as a mouse click does.
        Me.AcceptButton = btnClose
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
