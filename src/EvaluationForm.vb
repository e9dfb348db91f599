' Shows the evaluation status and registration identifier, and lets the user request a licence key
' on a web page. The key request reuses the identifier that the constructor put in the
' registration label.
Imports Infralution.Licensing
Public Class EvaluationForm
    Dim _evm As EvaluationMonitor

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim _days As Integer = Common.checkEvaluationDays
        ' A count from 1 to 30 shows in green and a count above 30 in red, while zero or negative
        ' counts fall through to the licensed text. For example, 31 gives a red "Day 31 of 30 day
        ' evaluation".
        If _days > 0 And _days <= 30 Then
            Me.lblEvalutation.ForeColor = Drawing.Color.Green
            Me.lblEvalutation.Text = String.Format("Day {0} of 30 day evaluation", _days)
        ElseIf _days > 0 And _days > 30 Then
            Me.lblEvalutation.ForeColor = Drawing.Color.Red
            Me.lblEvalutation.Text = String.Format("Day {0} of 30 day evaluation", _days)
        Else
            Me.lblEvalutation.Text = "Licensed"
        End If
        Dim _commonObject As Common = New Common()
        lblRegistration.Text = _commonObject.SBId

    End Sub
	Private Sub btnInstallLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstallLicense.Click

	End Sub

	Private Sub btnContinueEvaluation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinueEvaluation.Click

	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

	End Sub

    Private Sub btnGetKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetKey.Click
		Try
            ' Posts the product identifier and the major.minor version as form data. If that call
            ' throws, the catch opens the same values as a query string through xdg-open instead.
            WebBrowser1.Navigate("http://www.licensing.example/register.aspx", "_blank", System.Text.ASCIIEncoding.Default.GetBytes(String.Format("ProductID={0}&Version={1}.{2}", lblRegistration.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)), "")
        Catch ex As Exception
            System.Diagnostics.Process.Start("xdg-open", String.Format("http://www.licensing.example/register.aspx?ProductID={0}&Version={1}.{2}", lblRegistration.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor))
        End Try
	End Sub
End Class
