<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MessageBox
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
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox
        Me.Description_Label1 = New System.Windows.Forms.Label
        Me.Description_Label2 = New System.Windows.Forms.Label
        Me.Ok_Button = New System.Windows.Forms.PictureBox
        Me.AutoCloseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ok_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.Description_Label1)
        Me.Panel_OutLine.Controls.Add(Me.Description_Label2)
        Me.Panel_OutLine.Controls.Add(Me.Ok_Button)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(300, 140)
        Me.Panel_OutLine.TabIndex = 0
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(279, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(4, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(29, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "알림"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(298, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Description_Label1
        '
        Me.Description_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Description_Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Description_Label1.ForeColor = System.Drawing.Color.Black
        Me.Description_Label1.Location = New System.Drawing.Point(8, 42)
        Me.Description_Label1.Name = "Description_Label1"
        Me.Description_Label1.Size = New System.Drawing.Size(282, 16)
        Me.Description_Label1.TabIndex = 1
        Me.Description_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Description_Label2
        '
        Me.Description_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Description_Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Description_Label2.ForeColor = System.Drawing.Color.Black
        Me.Description_Label2.Location = New System.Drawing.Point(8, 62)
        Me.Description_Label2.Name = "Description_Label2"
        Me.Description_Label2.Size = New System.Drawing.Size(282, 16)
        Me.Description_Label2.TabIndex = 2
        Me.Description_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ok_Button
        '
        Me.Ok_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ok_Button.Image = Resource_Messenger.확인
        Me.Ok_Button.Location = New System.Drawing.Point(117, 98)
        Me.Ok_Button.Name = "Ok_Button"
        Me.Ok_Button.Size = New System.Drawing.Size(64, 24)
        Me.Ok_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ok_Button.TabIndex = 3
        Me.Ok_Button.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Ok_Button, "확인")
        '
        'AutoCloseTimer
        '
        Me.AutoCloseTimer.Interval = 3000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_MessageBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(300, 140)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_MessageBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "알림"
        Me.TopMost = True
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ok_Button, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Description_Label1 As System.Windows.Forms.Label
    Friend WithEvents Description_Label2 As System.Windows.Forms.Label
    Friend WithEvents Ok_Button As System.Windows.Forms.PictureBox
    Friend WithEvents AutoCloseTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
