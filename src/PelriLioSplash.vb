Public NotInheritable Class PelriLioSplash

  Private Sub PelriLioSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    lblVersion.Text = String.Format("{0}.{1}", _
                                     My.Application.Info.Version.Major, _
                                     My.Application.Info.Version.Minor)

    ' Days of zero or below show Licensed; 12 shows green "Day 12 of 30 day evaluation", while 31
    ' shows the same text in red.
    Dim days As Integer = Common.checkEvaluationDays()
    If days > 0 AndAlso days <= 30 Then
      lblEvalutation.ForeColor = Color.Green
      lblEvalutation.Text = String.Format("Day {0} of 30 day evaluation", days)
    ElseIf days > 0 AndAlso days > 30 Then
      lblEvalutation.ForeColor = Color.Red
      lblEvalutation.Text = String.Format("Day {0} of 30 day evaluation", days)
    Else
      ' ForeColor is left at its designer value here.
      lblEvalutation.Text = "Licensed"
    End If
    lblCopyright.Text = My.Application.Info.Copyright

  End Sub


  Private Sub lnkPelrilio_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPelrilio.LinkClicked
    ' Starting the process fails if xdg-open is not on the path.
    System.Diagnostics.Process.Start("xdg-open", "http://www.vendor.example")
  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub lnkDravevia_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkDravevia.Click
    System.Diagnostics.Process.Start("xdg-open", "http://www.developer.example")
  End Sub

  Private Sub lnkEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked
    System.Diagnostics.Process.Start("xdg-open", "mailto:info@vendor.example")
  End Sub
End Class
