<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MemoSend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_MemoSend))
        Me.RichTextBox = New System.Windows.Forms.RichTextBox
        Me.PopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_첨부파일목록에서제거 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.FontDialog = New System.Windows.Forms.FontDialog
        Me.ReceiveCheck = New System.Windows.Forms.CheckBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel_OutLine = New System.Windows.Forms.Panel
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox
        Me.Panel_Main = New System.Windows.Forms.Panel
        Me.Label_CurrentSize = New System.Windows.Forms.Label
        Me.LinkLabel_ReceiveUser = New System.Windows.Forms.LinkLabel
        Me.PictureBox_ReceiveUser = New System.Windows.Forms.PictureBox
        Me.SenderIDTitleLabel = New System.Windows.Forms.Label
        Me.SenderIDLabel = New System.Windows.Forms.Label
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Icon3 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PopupMenu.SuspendLayout()
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.PictureBox_ReceiveUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RichTextBox
        '
        Me.RichTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RichTextBox.BackColor = System.Drawing.Color.White
        Me.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox.EnableAutoDragDrop = True
        Me.RichTextBox.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox.Location = New System.Drawing.Point(3, 77)
        Me.RichTextBox.MaxLength = 4000
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.Size = New System.Drawing.Size(291, 183)
        Me.RichTextBox.TabIndex = 0
        Me.RichTextBox.Text = ""
        '
        'PopupMenu
        '
        Me.PopupMenu.BackColor = System.Drawing.Color.White
        Me.PopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_첨부파일목록에서제거})
        Me.PopupMenu.Name = "PopupMenu"
        Me.PopupMenu.ShowImageMargin = False
        Me.PopupMenu.Size = New System.Drawing.Size(175, 26)
        '
        'MenuItem_첨부파일목록에서제거
        '
        Me.MenuItem_첨부파일목록에서제거.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuItem_첨부파일목록에서제거.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_첨부파일목록에서제거.Name = "MenuItem_첨부파일목록에서제거"
        Me.MenuItem_첨부파일목록에서제거.ShowShortcutKeys = False
        Me.MenuItem_첨부파일목록에서제거.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem_첨부파일목록에서제거.Text = "첨부 파일 목록에서 제거"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Multiselect = True
        Me.OpenFileDialog.Title = "File"
        '
        'ReceiveCheck
        '
        Me.ReceiveCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiveCheck.AutoSize = True
        Me.ReceiveCheck.BackColor = System.Drawing.Color.Transparent
        Me.ReceiveCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReceiveCheck.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ReceiveCheck.ForeColor = System.Drawing.Color.Black
        Me.ReceiveCheck.Location = New System.Drawing.Point(205, 6)
        Me.ReceiveCheck.Name = "ReceiveCheck"
        Me.ReceiveCheck.Size = New System.Drawing.Size(65, 15)
        Me.ReceiveCheck.TabIndex = 65
        Me.ReceiveCheck.Text = "수신확인"
        Me.ReceiveCheck.UseVisualStyleBackColor = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.White
        Me.ImageList.Images.SetKeyName(0, "쪽지보내기_첨부파일.bmp")
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Controls.Add(Me.RichTextBox)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(299, 288)
        Me.Panel_OutLine.TabIndex = 102
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(240, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 109
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = Global.Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(259, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 108
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.Resource_Messenger.main_title_left
        Me.PictureBox_Icon.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Icon.TabIndex = 99
        Me.PictureBox_Icon.TabStop = False
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Main.Controls.Add(Me.Label_CurrentSize)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_ReceiveUser)
        Me.Panel_Main.Controls.Add(Me.PictureBox_ReceiveUser)
        Me.Panel_Main.Controls.Add(Me.SenderIDTitleLabel)
        Me.Panel_Main.Controls.Add(Me.SenderIDLabel)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(297, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'Label_CurrentSize
        '
        Me.Label_CurrentSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_CurrentSize.BackColor = System.Drawing.Color.Transparent
        Me.Label_CurrentSize.CausesValidation = False
        Me.Label_CurrentSize.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_CurrentSize.Location = New System.Drawing.Point(186, 30)
        Me.Label_CurrentSize.Name = "Label_CurrentSize"
        Me.Label_CurrentSize.Size = New System.Drawing.Size(106, 11)
        Me.Label_CurrentSize.TabIndex = 112
        Me.Label_CurrentSize.Text = "0000"
        Me.Label_CurrentSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel_ReceiveUser
        '
        Me.LinkLabel_ReceiveUser.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_ReceiveUser.AutoSize = True
        Me.LinkLabel_ReceiveUser.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_ReceiveUser.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_ReceiveUser.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_ReceiveUser.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_ReceiveUser.Location = New System.Drawing.Point(29, 30)
        Me.LinkLabel_ReceiveUser.Name = "LinkLabel_ReceiveUser"
        Me.LinkLabel_ReceiveUser.Size = New System.Drawing.Size(76, 18)
        Me.LinkLabel_ReceiveUser.TabIndex = 82
        Me.LinkLabel_ReceiveUser.TabStop = True
        Me.LinkLabel_ReceiveUser.Text = "받는사람 추가"
        Me.LinkLabel_ReceiveUser.UseCompatibleTextRendering = True
        '
        'PictureBox_ReceiveUser
        '
        Me.PictureBox_ReceiveUser.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_ReceiveUser.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_ReceiveUser.Image = Global.Resource_Messenger.쪽지보내기_받는사람추가
        Me.PictureBox_ReceiveUser.Location = New System.Drawing.Point(9, 28)
        Me.PictureBox_ReceiveUser.Name = "PictureBox_ReceiveUser"
        Me.PictureBox_ReceiveUser.Size = New System.Drawing.Size(16, 14)
        Me.PictureBox_ReceiveUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_ReceiveUser.TabIndex = 78
        Me.PictureBox_ReceiveUser.TabStop = False
        '
        'SenderIDTitleLabel
        '
        Me.SenderIDTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SenderIDTitleLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SenderIDTitleLabel.ForeColor = System.Drawing.Color.Black
        Me.SenderIDTitleLabel.Location = New System.Drawing.Point(9, 9)
        Me.SenderIDTitleLabel.Name = "SenderIDTitleLabel"
        Me.SenderIDTitleLabel.Size = New System.Drawing.Size(63, 15)
        Me.SenderIDTitleLabel.TabIndex = 6
        Me.SenderIDTitleLabel.Text = "받는사람 :"
        '
        'SenderIDLabel
        '
        Me.SenderIDLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SenderIDLabel.BackColor = System.Drawing.Color.Transparent
        Me.SenderIDLabel.ForeColor = System.Drawing.Color.Black
        Me.SenderIDLabel.Location = New System.Drawing.Point(74, 9)
        Me.SenderIDLabel.Name = "SenderIDLabel"
        Me.SenderIDLabel.Size = New System.Drawing.Size(212, 15)
        Me.SenderIDLabel.TabIndex = 8
        Me.SenderIDLabel.Text = ".."
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(278, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(69, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "쪽지 보내기"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(297, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImage = Global.Resource_Messenger.받은쪽지_하단상태바
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.ReceiveCheck)
        Me.Panel2.Controls.Add(Me.Icon3)
        Me.Panel2.Location = New System.Drawing.Point(0, 261)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(297, 25)
        Me.Panel2.TabIndex = 100
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Global.Resource_Messenger.받은쪽지_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(279, 7)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 104
        Me.PictureBox_Resize.TabStop = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Location = New System.Drawing.Point(126, 8)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(38, 18)
        Me.LinkLabel3.TabIndex = 83
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "보내기"
        Me.LinkLabel3.UseCompatibleTextRendering = True
        '
        'Icon3
        '
        Me.Icon3.BackColor = System.Drawing.Color.Transparent
        Me.Icon3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon3.Image = Global.Resource_Messenger.쪽지보관함_회신
        Me.Icon3.Location = New System.Drawing.Point(108, 5)
        Me.Icon3.Name = "Icon3"
        Me.Icon3.Size = New System.Drawing.Size(14, 15)
        Me.Icon3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon3.TabIndex = 79
        Me.Icon3.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_MemoSend
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(299, 288)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(299, 288)
        Me.Name = "Form_MemoSend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "쪽지 보내기"
        Me.PopupMenu.ResumeLayout(False)
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.PictureBox_ReceiveUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents ReceiveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_첨부파일목록에서제거 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents SenderIDTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Icon3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents SenderIDLabel As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_ReceiveUser As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox_ReceiveUser As System.Windows.Forms.PictureBox
    Friend WithEvents Label_CurrentSize As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
End Class
