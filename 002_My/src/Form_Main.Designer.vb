<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel_Lower = New System.Windows.Forms.Panel()
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Panel_Back = New System.Windows.Forms.Panel()
        Me.btnSetupFolder = New System.Windows.Forms.Button()
        Me.lblInstallFolder = New System.Windows.Forms.Label()
        Me.txtSetupFolder = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.linkButton = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Install = New System.Windows.Forms.PictureBox()
        Me.installComplated = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_Progress = New System.Windows.Forms.Panel()
        Me.PictureBox_Progress = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Copyright = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel_Lower.SuspendLayout()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Back.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Install, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Progress.SuspendLayout()
        CType(Me.PictureBox_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 3000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 60
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.Resource_InstallManager.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(310, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 107
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_InstallManager.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(329, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel_Lower)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Back)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(350, 300)
        Me.Panel_OutLine.TabIndex = 102
        '
        'Panel_Lower
        '
        Me.Panel_Lower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Lower.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Lower.BackgroundImage = CType(resources.GetObject("Panel_Lower.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Lower.Controls.Add(Me.Label_Info)
        Me.Panel_Lower.Location = New System.Drawing.Point(0, 273)
        Me.Panel_Lower.Name = "Panel_Lower"
        Me.Panel_Lower.Size = New System.Drawing.Size(348, 25)
        Me.Panel_Lower.TabIndex = 100
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Info.Location = New System.Drawing.Point(3, 5)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(341, 14)
        Me.Label_Info.TabIndex = 105
        Me.Label_Info.Text = "Copyright ⓒ 2015 Alvivio. All rights reserved."
        Me.Label_Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(4, 4)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(300, 14)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "evvilin 메신저 설치 관리자"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(348, 25)
        Me.PictureBox_Title.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel_Back
        '
        Me.Panel_Back.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Back.BackColor = System.Drawing.Color.White
        Me.Panel_Back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Back.Controls.Add(Me.btnSetupFolder)
        Me.Panel_Back.Controls.Add(Me.lblInstallFolder)
        Me.Panel_Back.Controls.Add(Me.txtSetupFolder)
        Me.Panel_Back.Controls.Add(Me.Label7)
        Me.Panel_Back.Controls.Add(Me.Panel1)
        Me.Panel_Back.Controls.Add(Me.installComplated)
        Me.Panel_Back.Controls.Add(Me.PictureBox1)
        Me.Panel_Back.Controls.Add(Me.Label4)
        Me.Panel_Back.Controls.Add(Me.Panel_Progress)
        Me.Panel_Back.Controls.Add(Me.Label3)
        Me.Panel_Back.Controls.Add(Me.Label2)
        Me.Panel_Back.Controls.Add(Me.Label_Copyright)
        Me.Panel_Back.Controls.Add(Me.Label1)
        Me.Panel_Back.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Back.Name = "Panel_Back"
        Me.Panel_Back.Size = New System.Drawing.Size(349, 242)
        Me.Panel_Back.TabIndex = 122
        '
        'btnSetupFolder
        '
        Me.btnSetupFolder.Location = New System.Drawing.Point(265, 110)
        Me.btnSetupFolder.Name = "btnSetupFolder"
        Me.btnSetupFolder.Size = New System.Drawing.Size(54, 22)
        Me.btnSetupFolder.TabIndex = 128
        Me.btnSetupFolder.Text = "폴더"
        Me.btnSetupFolder.UseVisualStyleBackColor = True
        '
        'lblInstallFolder
        '
        Me.lblInstallFolder.AutoSize = True
        Me.lblInstallFolder.Location = New System.Drawing.Point(16, 116)
        Me.lblInstallFolder.Name = "lblInstallFolder"
        Me.lblInstallFolder.Size = New System.Drawing.Size(53, 12)
        Me.lblInstallFolder.TabIndex = 127
        Me.lblInstallFolder.Text = "설치폴더"
        '
        'txtSetupFolder
        '
        Me.txtSetupFolder.Location = New System.Drawing.Point(80, 112)
        Me.txtSetupFolder.Name = "txtSetupFolder"
        Me.txtSetupFolder.ReadOnly = True
        Me.txtSetupFolder.Size = New System.Drawing.Size(176, 21)
        Me.txtSetupFolder.TabIndex = 126
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(3, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(342, 14)
        Me.Label7.TabIndex = 125
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.linkButton)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox_Install)
        Me.Panel1.Location = New System.Drawing.Point(0, 142)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(348, 85)
        Me.Panel1.TabIndex = 123
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(342, 14)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = ".NetFrameWork 4가 설치되지 않았습니다. 바로가기 버튼을 "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(2, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(342, 14)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "누르면 해당페이지로 이동합니다."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'linkButton
        '
        Me.linkButton.Location = New System.Drawing.Point(139, 55)
        Me.linkButton.Name = "linkButton"
        Me.linkButton.Size = New System.Drawing.Size(75, 23)
        Me.linkButton.TabIndex = 126
        Me.linkButton.Text = "바로가기"
        Me.linkButton.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(72, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(232, 23)
        Me.PictureBox2.TabIndex = 125
        Me.PictureBox2.TabStop = False
        '
        'PictureBox_Install
        '
        Me.PictureBox_Install.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Install.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Install.Image = Global.Resource_InstallManager.메인화면_설치시작1
        Me.PictureBox_Install.Location = New System.Drawing.Point(129, 37)
        Me.PictureBox_Install.Name = "PictureBox_Install"
        Me.PictureBox_Install.Size = New System.Drawing.Size(91, 26)
        Me.PictureBox_Install.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Install.TabIndex = 113
        Me.PictureBox_Install.TabStop = False
        '
        'installComplated
        '
        Me.installComplated.Location = New System.Drawing.Point(147, 182)
        Me.installComplated.Name = "installComplated"
        Me.installComplated.Size = New System.Drawing.Size(57, 30)
        Me.installComplated.TabIndex = 124
        Me.installComplated.Text = "확인"
        Me.installComplated.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Resource_InstallManager.메인화면_로고1
        Me.PictureBox1.InitialImage = Global.Resource_InstallManager.메인화면_로고
        Me.PictureBox1.Location = New System.Drawing.Point(122, 67)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 35)
        Me.PictureBox1.TabIndex = 123
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 209)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(321, 14)
        Me.Label4.TabIndex = 122
        Me.Label4.Text = "100%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel_Progress
        '
        Me.Panel_Progress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Progress.BackColor = System.Drawing.Color.White
        Me.Panel_Progress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Progress.Controls.Add(Me.PictureBox_Progress)
        Me.Panel_Progress.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel_Progress.Location = New System.Drawing.Point(124, 193)
        Me.Panel_Progress.Name = "Panel_Progress"
        Me.Panel_Progress.Size = New System.Drawing.Size(100, 6)
        Me.Panel_Progress.TabIndex = 121
        '
        'PictureBox_Progress
        '
        Me.PictureBox_Progress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Progress.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.PictureBox_Progress.Image = Global.Resource_InstallManager.진행바
        Me.PictureBox_Progress.Location = New System.Drawing.Point(-32, 0)
        Me.PictureBox_Progress.Name = "PictureBox_Progress"
        Me.PictureBox_Progress.Size = New System.Drawing.Size(100, 4)
        Me.PictureBox_Progress.TabIndex = 116
        Me.PictureBox_Progress.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(14, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(321, 14)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "시스템 사양을 체크합니다."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(342, 14)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "설치는 단계별로 자동으로 진행됩니다."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Copyright
        '
        Me.Label_Copyright.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Copyright.Font = New System.Drawing.Font("굴림", 8.2!)
        Me.Label_Copyright.ForeColor = System.Drawing.Color.DimGray
        Me.Label_Copyright.Location = New System.Drawing.Point(3, 229)
        Me.Label_Copyright.Name = "Label_Copyright"
        Me.Label_Copyright.Size = New System.Drawing.Size(344, 14)
        Me.Label_Copyright.TabIndex = 2
        Me.Label_Copyright.Text = "이 소프트웨어의 저작권 및 모든 권리는 메디통에 있습니다."
        Me.Label_Copyright.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(342, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "evvilin 메신저 설치를 시작합니다."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(350, 300)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "evvilin 메신저 설치 관리자"
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.Panel_Lower.ResumeLayout(False)
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Back.ResumeLayout(False)
        Me.Panel_Back.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Install, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Progress.ResumeLayout(False)
        CType(Me.PictureBox_Progress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Lower As System.Windows.Forms.Panel
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents Panel_Back As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Install As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel_Progress As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Progress As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_Copyright As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents installComplated As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents linkButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSetupFolder As System.Windows.Forms.Button
    Friend WithEvents lblInstallFolder As System.Windows.Forms.Label
    Friend WithEvents txtSetupFolder As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog


End Class
