<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Popup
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
        Me.components = New System.ComponentModel.Container
        Me.Panel_OutLine = New System.Windows.Forms.Panel
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.LogoImage = New System.Windows.Forms.PictureBox
        Me.PromptLabel = New System.Windows.Forms.Label
        Me.HideTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BackgroundImage = Resource_Messenger.알림창_배경
        Me.Panel_OutLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.TitleLabel)
        Me.Panel_OutLine.Controls.Add(Me.LogoImage)
        Me.Panel_OutLine.Controls.Add(Me.PromptLabel)
        Me.Panel_OutLine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(200, 130)
        Me.Panel_OutLine.TabIndex = 0
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(179, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoEllipsis = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(6, 7)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(168, 14)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "알림"
        '
        'LogoImage
        '
        Me.LogoImage.BackColor = System.Drawing.Color.Transparent
        Me.LogoImage.Location = New System.Drawing.Point(10, 40)
        Me.LogoImage.Name = "LogoImage"
        Me.LogoImage.Size = New System.Drawing.Size(40, 40)
        Me.LogoImage.TabIndex = 2
        Me.LogoImage.TabStop = False
        '
        'PromptLabel
        '
        Me.PromptLabel.BackColor = System.Drawing.Color.Transparent
        Me.PromptLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PromptLabel.ForeColor = System.Drawing.Color.Black
        Me.PromptLabel.Location = New System.Drawing.Point(56, 34)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.Size = New System.Drawing.Size(138, 88)
        Me.PromptLabel.TabIndex = 3
        Me.PromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HideTimer
        '
        Me.HideTimer.Interval = 5000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_Popup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(200, 130)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_MiniDialogBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "알림"
        Me.TopMost = True
        Me.Panel_OutLine.ResumeLayout(False)
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents LogoImage As System.Windows.Forms.PictureBox
    Friend WithEvents PromptLabel As System.Windows.Forms.Label
    Friend WithEvents HideTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
