Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PelriLioSplash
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
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.PictureBox3 = New System.Windows.Forms.PictureBox
    Me.lnkEmail = New System.Windows.Forms.LinkLabel
    Me.Label7 = New System.Windows.Forms.Label
    Me.btnClose = New System.Windows.Forms.Button
    Me.lblEvalutation = New System.Windows.Forms.Label
    Me.lblContact = New System.Windows.Forms.Label
    Me.PictureBox2 = New System.Windows.Forms.PictureBox
    Me.lblVersion = New System.Windows.Forms.Label
    Me.lnkPelrilio = New System.Windows.Forms.LinkLabel
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.lblCopyright = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.lnkDravevia = New System.Windows.Forms.LinkLabel
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.Label1 = New System.Windows.Forms.Label
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Panel1.SuspendLayout()
    CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
    Me.Panel1.Controls.Add(Me.PictureBox3)
    Me.Panel1.Controls.Add(Me.lnkEmail)
    Me.Panel1.Controls.Add(Me.Label7)
    Me.Panel1.Controls.Add(Me.btnClose)
    Me.Panel1.Controls.Add(Me.lblEvalutation)
    Me.Panel1.Controls.Add(Me.lblContact)
    Me.Panel1.Controls.Add(Me.PictureBox2)
    Me.Panel1.Controls.Add(Me.lblVersion)
    Me.Panel1.Controls.Add(Me.lnkPelrilio)
    Me.Panel1.Controls.Add(Me.Label6)
    Me.Panel1.Controls.Add(Me.Label5)
    Me.Panel1.Controls.Add(Me.Label4)
    Me.Panel1.Controls.Add(Me.Label3)
    Me.Panel1.Location = New System.Drawing.Point(0, 129)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(500, 328)
    Me.Panel1.TabIndex = 40
    '
    'PictureBox3
    '
    Me.PictureBox3.Image = My.Resources.Resources.SplashImage
    Me.PictureBox3.Location = New System.Drawing.Point(50, 170)
    Me.PictureBox3.Name = "PictureBox3"
    Me.PictureBox3.Size = New System.Drawing.Size(400, 96)
    Me.PictureBox3.TabIndex = 41
    Me.PictureBox3.TabStop = False
    '
    'lnkEmail
    '
    Me.lnkEmail.AutoSize = True
    Me.lnkEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkEmail.Location = New System.Drawing.Point(178, 118)
    Me.lnkEmail.Name = "lnkEmail"
    Me.lnkEmail.Size = New System.Drawing.Size(146, 17)
    Me.lnkEmail.TabIndex = 40
    Me.lnkEmail.TabStop = True
    Me.lnkEmail.Text = "info@vendor.example"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(50, 118)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(58, 17)
    Me.Label7.TabIndex = 39
    Me.Label7.Text = "EMAIL:"
    '
    'btnClose
    '
    Me.btnClose.BackgroundImage = My.Resources.Resources.RedButtonBG
    Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnClose.ForeColor = System.Drawing.Color.White
    Me.btnClose.Location = New System.Drawing.Point(369, 273)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(120, 32)
    Me.btnClose.TabIndex = 33
    Me.btnClose.Text = "Close"
    Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to close the page and return to the main screen.")
    Me.btnClose.Visible = False
    '
    'lblEvalutation
    '
    Me.lblEvalutation.AutoSize = True
    Me.lblEvalutation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblEvalutation.Location = New System.Drawing.Point(178, 14)
    Me.lblEvalutation.Name = "lblEvalutation"
    Me.lblEvalutation.Size = New System.Drawing.Size(177, 17)
    Me.lblEvalutation.TabIndex = 7
    Me.lblEvalutation.Text = "Day 1 of 30 day evaluation"
    '
    'lblContact
    '
    Me.lblContact.AutoSize = True
    Me.lblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblContact.Location = New System.Drawing.Point(178, 66)
    Me.lblContact.Name = "lblContact"
    Me.lblContact.Size = New System.Drawing.Size(112, 17)
    Me.lblContact.TabIndex = 6
    Me.lblContact.Text = "+00 00 5550100"
    '
    'PictureBox2
    '
    Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PictureBox2.BackgroundImage = My.Resources.Resources.TopColourStrip
    Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.PictureBox2.Location = New System.Drawing.Point(0, 312)
    Me.PictureBox2.Name = "PictureBox2"
    Me.PictureBox2.Size = New System.Drawing.Size(500, 16)
    Me.PictureBox2.TabIndex = 38
    Me.PictureBox2.TabStop = False
    '
    'lblVersion
    '
    Me.lblVersion.AutoSize = True
    Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVersion.Location = New System.Drawing.Point(178, 40)
    Me.lblVersion.Name = "lblVersion"
    Me.lblVersion.Size = New System.Drawing.Size(28, 17)
    Me.lblVersion.TabIndex = 5
    Me.lblVersion.Text = "1.0"
    '
    'lnkPelrilio
    '
    Me.lnkPelrilio.AutoSize = True
    Me.lnkPelrilio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkPelrilio.Location = New System.Drawing.Point(178, 91)
    Me.lnkPelrilio.Name = "lnkPelrilio"
    Me.lnkPelrilio.Size = New System.Drawing.Size(140, 17)
    Me.lnkPelrilio.TabIndex = 4
    Me.lnkPelrilio.TabStop = True
    Me.lnkPelrilio.Text = "www.vendor.example"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(50, 91)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(47, 17)
    Me.Label6.TabIndex = 3
    Me.Label6.Text = "WEB:"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(50, 66)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(86, 17)
    Me.Label5.TabIndex = 2
    Me.Label5.Text = "CONTACT:"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(50, 40)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(81, 17)
    Me.Label4.TabIndex = 1
    Me.Label4.Text = "VERSION:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(50, 14)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(128, 17)
    Me.Label3.TabIndex = 0
    Me.Label3.Text = "REGISTRATION:"
    '
    'lblCopyright
    '
    Me.lblCopyright.AutoSize = True
    Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
    Me.lblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCopyright.ForeColor = System.Drawing.Color.Black
    Me.lblCopyright.Location = New System.Drawing.Point(12, 470)
    Me.lblCopyright.Name = "lblCopyright"
    Me.lblCopyright.Size = New System.Drawing.Size(123, 13)
    Me.lblCopyright.TabIndex = 41
    Me.lblCopyright.Text = "COPYRIGHT 2010.  "
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.Location = New System.Drawing.Point(357, 470)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(132, 13)
    Me.Label2.TabIndex = 45
    Me.Label2.Text = "CUSTOM SOFTWARE"
    '
    'lnkDravevia
    '
    Me.lnkDravevia.Image = My.Resources.Resources.DraveviaMiniLogoTransparent
    Me.lnkDravevia.Location = New System.Drawing.Point(271, 459)
    Me.lnkDravevia.Name = "lnkDravevia"
    Me.lnkDravevia.Size = New System.Drawing.Size(80, 36)
    Me.lnkDravevia.TabIndex = 44
    '
    'Panel2
    '
    Me.Panel2.BackgroundImage = My.Resources.Resources.TopColourStrip
    Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Panel2.Controls.Add(Me.Label1)
    Me.Panel2.Location = New System.Drawing.Point(0, 113)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(500, 16)
    Me.Panel2.TabIndex = 42
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.White
    Me.Label1.Location = New System.Drawing.Point(3, 2)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(301, 13)
    Me.Label1.TabIndex = 39
    Me.Label1.Text = "DIGITAL DATA LOGGING SOFTWARE BY DRAVEVIA"
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = My.Resources.Resources.PelriLioMainLogo
    Me.PictureBox1.Location = New System.Drawing.Point(185, 10)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(313, 94)
    Me.PictureBox1.TabIndex = 36
    Me.PictureBox1.TabStop = False
    '
    'PelriLioSplash
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(498, 498)
    Me.ControlBox = False
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.lnkDravevia)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.lblCopyright)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.PictureBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "PelriLioSplash"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents lblCopyright As System.Windows.Forms.Label
  Friend WithEvents lnkPelrilio As System.Windows.Forms.LinkLabel
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents lblVersion As System.Windows.Forms.Label
  Friend WithEvents lblContact As System.Windows.Forms.Label
  Friend WithEvents lblEvalutation As System.Windows.Forms.Label
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents lnkDravevia As System.Windows.Forms.LinkLabel
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
