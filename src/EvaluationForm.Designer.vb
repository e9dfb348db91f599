<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvaluationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EvaluationForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblEvalutation = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnContinueEvaluation = New System.Windows.Forms.Button
        Me.btnInstallLicense = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnGetKey = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblRegistration = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(410, 52)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lblEvalutation
        '
        Me.lblEvalutation.AutoSize = True
        Me.lblEvalutation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvalutation.ForeColor = System.Drawing.Color.Green
        Me.lblEvalutation.Location = New System.Drawing.Point(128, 70)
        Me.lblEvalutation.Name = "lblEvalutation"
        Me.lblEvalutation.Size = New System.Drawing.Size(183, 15)
        Me.lblEvalutation.TabIndex = 1
        Me.lblEvalutation.Text = "Day 11 of 30 day evaluation"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = My.Resources.Resources.RedButtonBG
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(289, 188)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(135, 32)
        Me.btnClose.TabIndex = 34
        Me.btnClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to close the application.")
        '
        'btnContinueEvaluation
        '
        Me.btnContinueEvaluation.BackgroundImage = My.Resources.Resources.BlueButtonBG
        Me.btnContinueEvaluation.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnContinueEvaluation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContinueEvaluation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinueEvaluation.ForeColor = System.Drawing.Color.White
        Me.btnContinueEvaluation.Location = New System.Drawing.Point(148, 188)
        Me.btnContinueEvaluation.Name = "btnContinueEvaluation"
        Me.btnContinueEvaluation.Size = New System.Drawing.Size(135, 32)
        Me.btnContinueEvaluation.TabIndex = 35
        Me.btnContinueEvaluation.Text = "Continue Evaluation"
        Me.ToolTip1.SetToolTip(Me.btnContinueEvaluation, "Click here to continue with the evaluation.")
        '
        'btnInstallLicense
        '
        Me.btnInstallLicense.BackgroundImage = My.Resources.Resources.BlueButtonBG
        Me.btnInstallLicense.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnInstallLicense.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInstallLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInstallLicense.ForeColor = System.Drawing.Color.White
        Me.btnInstallLicense.Location = New System.Drawing.Point(7, 188)
        Me.btnInstallLicense.Name = "btnInstallLicense"
        Me.btnInstallLicense.Size = New System.Drawing.Size(135, 32)
        Me.btnInstallLicense.TabIndex = 36
        Me.btnInstallLicense.Text = "Install License"
        Me.ToolTip1.SetToolTip(Me.btnInstallLicense, "Click here to enter a license that you have already received from the website.")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnGetKey)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.lblRegistration)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblEvalutation)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnInstallLicense)
        Me.Panel1.Controls.Add(Me.btnContinueEvaluation)
        Me.Panel1.Controls.Add(Me.WebBrowser1)
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(434, 243)
        Me.Panel1.TabIndex = 51
        '
        'btnGetKey
        '
        Me.btnGetKey.BackgroundImage = CType(resources.GetObject("btnGetKey.BackgroundImage"), System.Drawing.Image)
        Me.btnGetKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetKey.ForeColor = System.Drawing.Color.White
        Me.btnGetKey.Location = New System.Drawing.Point(141, 139)
        Me.btnGetKey.Name = "btnGetKey"
        Me.btnGetKey.Size = New System.Drawing.Size(150, 32)
        Me.btnGetKey.TabIndex = 51
        Me.btnGetKey.Text = "Get License Key Online"
        Me.ToolTip1.SetToolTip(Me.btnGetKey, "Click here to be directed to the website where you can fill in your details and r" & _
                "etrieve a license key.")
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.TopColourStrip
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(0, 227)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(434, 16)
        Me.PictureBox2.TabIndex = 50
        Me.PictureBox2.TabStop = False
        '
        'lblRegistration
        '
        Me.lblRegistration.AutoSize = True
        Me.lblRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistration.Location = New System.Drawing.Point(179, 119)
        Me.lblRegistration.Name = "lblRegistration"
        Me.lblRegistration.Size = New System.Drawing.Size(80, 17)
        Me.lblRegistration.TabIndex = 7
        Me.lblRegistration.Text = "123456789"
        Me.lblRegistration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(148, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "REGISTRATION ID:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(12, -30)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(250, 250)
        Me.WebBrowser1.TabIndex = 52
        Me.WebBrowser1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.TopColourStrip
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(0, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(434, 16)
        Me.Panel2.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(301, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "DIGITAL DATA LOGGING SOFTWARE BY DRAVEVIA"
        '
        'EvaluationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(434, 284)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EvaluationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pelrilio Evaluation"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEvalutation As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnContinueEvaluation As System.Windows.Forms.Button
    Friend WithEvents btnInstallLicense As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnGetKey As System.Windows.Forms.Button
    Friend WithEvents lblRegistration As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser

End Class
