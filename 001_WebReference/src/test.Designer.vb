<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class test
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(test))
        Me.LoginPanel = New System.Windows.Forms.Panel()
        Me.LoggingPanel = New System.Windows.Forms.Panel()
        Me.Picture_LoginCancel = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.OFFICECODESaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.OfficeId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Picture_Logo = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LoginPassword = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LoginID = New System.Windows.Forms.TextBox()
        Me.LoginPasswordLabel = New System.Windows.Forms.Label()
        Me.LoginIDLabel = New System.Windows.Forms.Label()
        Me.LoginButton = New System.Windows.Forms.PictureBox()
        Me.IDSaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoLoginCheckBox = New System.Windows.Forms.CheckBox()
        Me.LoginPanel.SuspendLayout()
        Me.LoggingPanel.SuspendLayout()
        CType(Me.Picture_LoginCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.LoginButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LoginPanel
        '
        Me.LoginPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoginPanel.BackColor = System.Drawing.Color.White
        Me.LoginPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LoginPanel.Controls.Add(Me.LoggingPanel)
        Me.LoginPanel.Controls.Add(Me.PictureBox3)
        Me.LoginPanel.Controls.Add(Me.OFFICECODESaveCheckBox)
        Me.LoginPanel.Controls.Add(Me.Panel6)
        Me.LoginPanel.Controls.Add(Me.Label1)
        Me.LoginPanel.Controls.Add(Me.PictureBox1)
        Me.LoginPanel.Controls.Add(Me.Panel7)
        Me.LoginPanel.Controls.Add(Me.Picture_Logo)
        Me.LoginPanel.Controls.Add(Me.Panel4)
        Me.LoginPanel.Controls.Add(Me.Panel2)
        Me.LoginPanel.Controls.Add(Me.LoginPasswordLabel)
        Me.LoginPanel.Controls.Add(Me.LoginIDLabel)
        Me.LoginPanel.Controls.Add(Me.LoginButton)
        Me.LoginPanel.Controls.Add(Me.IDSaveCheckBox)
        Me.LoginPanel.Controls.Add(Me.AutoLoginCheckBox)
        Me.LoginPanel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginPanel.Location = New System.Drawing.Point(124, 85)
        Me.LoginPanel.Name = "LoginPanel"
        Me.LoginPanel.Size = New System.Drawing.Size(314, 395)
        Me.LoginPanel.TabIndex = 107
        '
        'LoggingPanel
        '
        Me.LoggingPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoggingPanel.BackColor = System.Drawing.Color.Transparent
        Me.LoggingPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LoggingPanel.Controls.Add(Me.Picture_LoginCancel)
        Me.LoggingPanel.Location = New System.Drawing.Point(-22, 7)
        Me.LoggingPanel.Name = "LoggingPanel"
        Me.LoggingPanel.Size = New System.Drawing.Size(34, 88)
        Me.LoggingPanel.TabIndex = 55
        Me.LoggingPanel.Visible = False
        '
        'Picture_LoginCancel
        '
        Me.Picture_LoginCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Picture_LoginCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture_LoginCancel.Image = CType(resources.GetObject("Picture_LoginCancel.Image"), System.Drawing.Image)
        Me.Picture_LoginCancel.Location = New System.Drawing.Point(-24, 19)
        Me.Picture_LoginCancel.Name = "Picture_LoginCancel"
        Me.Picture_LoginCancel.Size = New System.Drawing.Size(80, 22)
        Me.Picture_LoginCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_LoginCancel.TabIndex = 49
        Me.Picture_LoginCancel.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.WebReference.My.Resources.Resources.메신저아이콘
        Me.PictureBox3.Location = New System.Drawing.Point(102, 55)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 123
        Me.PictureBox3.TabStop = False
        '
        'OFFICECODESaveCheckBox
        '
        Me.OFFICECODESaveCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OFFICECODESaveCheckBox.AutoSize = True
        Me.OFFICECODESaveCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.OFFICECODESaveCheckBox.ForeColor = System.Drawing.Color.Black
        Me.OFFICECODESaveCheckBox.Location = New System.Drawing.Point(110, 211)
        Me.OFFICECODESaveCheckBox.Name = "OFFICECODESaveCheckBox"
        Me.OFFICECODESaveCheckBox.Size = New System.Drawing.Size(116, 16)
        Me.OFFICECODESaveCheckBox.TabIndex = 120
        Me.OFFICECODESaveCheckBox.Text = "병원 아이디 저장"
        Me.OFFICECODESaveCheckBox.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.OfficeId)
        Me.Panel6.Location = New System.Drawing.Point(117, 121)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(112, 20)
        Me.Panel6.TabIndex = 112
        '
        'OfficeId
        '
        Me.OfficeId.BackColor = System.Drawing.Color.White
        Me.OfficeId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OfficeId.ForeColor = System.Drawing.Color.Black
        Me.OfficeId.Location = New System.Drawing.Point(3, 5)
        Me.OfficeId.MaxLength = 20
        Me.OfficeId.Name = "OfficeId"
        Me.OfficeId.Size = New System.Drawing.Size(151, 14)
        Me.OfficeId.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(42, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 12)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "병원 아이디"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-1, 280)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(313, 1)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 122
        Me.PictureBox1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.Location = New System.Drawing.Point(0, 335)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(314, 60)
        Me.Panel7.TabIndex = 121
        '
        'Picture_Logo
        '
        Me.Picture_Logo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Picture_Logo.Image = Global.Resource_Messenger.메인화면_로고_1
        Me.Picture_Logo.Location = New System.Drawing.Point(110, 51)
        Me.Picture_Logo.Name = "Picture_Logo"
        Me.Picture_Logo.Size = New System.Drawing.Size(106, 40)
        Me.Picture_Logo.TabIndex = 118
        Me.Picture_Logo.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.LoginPassword)
        Me.Panel4.Location = New System.Drawing.Point(117, 173)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(157, 20)
        Me.Panel4.TabIndex = 114
        '
        'LoginPassword
        '
        Me.LoginPassword.BackColor = System.Drawing.Color.White
        Me.LoginPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LoginPassword.ForeColor = System.Drawing.Color.Black
        Me.LoginPassword.Location = New System.Drawing.Point(3, 5)
        Me.LoginPassword.MaxLength = 20
        Me.LoginPassword.Name = "LoginPassword"
        Me.LoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.LoginPassword.Size = New System.Drawing.Size(151, 14)
        Me.LoginPassword.TabIndex = 32
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.LoginID)
        Me.Panel2.Location = New System.Drawing.Point(117, 147)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(157, 20)
        Me.Panel2.TabIndex = 113
        '
        'LoginID
        '
        Me.LoginID.BackColor = System.Drawing.Color.White
        Me.LoginID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LoginID.ForeColor = System.Drawing.Color.Black
        Me.LoginID.Location = New System.Drawing.Point(24, 5)
        Me.LoginID.MaxLength = 20
        Me.LoginID.Name = "LoginID"
        Me.LoginID.Size = New System.Drawing.Size(151, 14)
        Me.LoginID.TabIndex = 31
        '
        'LoginPasswordLabel
        '
        Me.LoginPasswordLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoginPasswordLabel.AutoSize = True
        Me.LoginPasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.LoginPasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.LoginPasswordLabel.Location = New System.Drawing.Point(41, 178)
        Me.LoginPasswordLabel.Name = "LoginPasswordLabel"
        Me.LoginPasswordLabel.Size = New System.Drawing.Size(53, 12)
        Me.LoginPasswordLabel.TabIndex = 51
        Me.LoginPasswordLabel.Text = "비밀번호"
        '
        'LoginIDLabel
        '
        Me.LoginIDLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoginIDLabel.AutoSize = True
        Me.LoginIDLabel.BackColor = System.Drawing.Color.Transparent
        Me.LoginIDLabel.ForeColor = System.Drawing.Color.Black
        Me.LoginIDLabel.Location = New System.Drawing.Point(41, 152)
        Me.LoginIDLabel.Name = "LoginIDLabel"
        Me.LoginIDLabel.Size = New System.Drawing.Size(41, 12)
        Me.LoginIDLabel.TabIndex = 50
        Me.LoginIDLabel.Text = "아이디"
        '
        'LoginButton
        '
        Me.LoginButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoginButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LoginButton.Image = CType(resources.GetObject("LoginButton.Image"), System.Drawing.Image)
        Me.LoginButton.Location = New System.Drawing.Point(-8, 284)
        Me.LoginButton.Name = "LoginButton"
        Me.LoginButton.Size = New System.Drawing.Size(333, 45)
        Me.LoginButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LoginButton.TabIndex = 48
        Me.LoginButton.TabStop = False
        '
        'IDSaveCheckBox
        '
        Me.IDSaveCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.IDSaveCheckBox.AutoSize = True
        Me.IDSaveCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.IDSaveCheckBox.ForeColor = System.Drawing.Color.Black
        Me.IDSaveCheckBox.Location = New System.Drawing.Point(141, 258)
        Me.IDSaveCheckBox.Name = "IDSaveCheckBox"
        Me.IDSaveCheckBox.Size = New System.Drawing.Size(88, 16)
        Me.IDSaveCheckBox.TabIndex = 121
        Me.IDSaveCheckBox.Text = "아이디 저장"
        Me.IDSaveCheckBox.UseVisualStyleBackColor = False
        '
        'AutoLoginCheckBox
        '
        Me.AutoLoginCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AutoLoginCheckBox.AutoSize = True
        Me.AutoLoginCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.AutoLoginCheckBox.Location = New System.Drawing.Point(234, 258)
        Me.AutoLoginCheckBox.Name = "AutoLoginCheckBox"
        Me.AutoLoginCheckBox.Size = New System.Drawing.Size(88, 16)
        Me.AutoLoginCheckBox.TabIndex = 122
        Me.AutoLoginCheckBox.Text = "자동 로그인"
        Me.AutoLoginCheckBox.UseVisualStyleBackColor = False
        '
        'test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 564)
        Me.Controls.Add(Me.LoginPanel)
        Me.Name = "test"
        Me.Text = "test"
        Me.LoginPanel.ResumeLayout(False)
        Me.LoginPanel.PerformLayout()
        Me.LoggingPanel.ResumeLayout(False)
        Me.LoggingPanel.PerformLayout()
        CType(Me.Picture_LoginCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.LoginButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LoginPanel As System.Windows.Forms.Panel
    Friend WithEvents LoggingPanel As System.Windows.Forms.Panel
    Friend WithEvents Picture_LoginCancel As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents OFFICECODESaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents OfficeId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Picture_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LoginID As System.Windows.Forms.TextBox
    Friend WithEvents LoginPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents LoginIDLabel As System.Windows.Forms.Label
    Friend WithEvents LoginButton As System.Windows.Forms.PictureBox
    Friend WithEvents IDSaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoLoginCheckBox As System.Windows.Forms.CheckBox
End Class
