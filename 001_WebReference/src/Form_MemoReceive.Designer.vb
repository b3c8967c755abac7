<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MemoReceive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_MemoReceive))
        Me.ListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SenderIDTitleLabel = New System.Windows.Forms.Label
        Me.ReceiveTimeTitleLabel = New System.Windows.Forms.Label
        Me.SenderIDLabel = New System.Windows.Forms.Label
        Me.ReceiveTimeLabel = New System.Windows.Forms.Label
        Me.RichTextBox = New System.Windows.Forms.RichTextBox
        Me.Panel_OutLine = New System.Windows.Forms.Panel
        Me.Label_Info = New System.Windows.Forms.Label
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox
        Me.Panel_Main = New System.Windows.Forms.Panel
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Icon5 = New System.Windows.Forms.PictureBox
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Icon1 = New System.Windows.Forms.PictureBox
        Me.Icon2 = New System.Windows.Forms.PictureBox
        Me.Icon3 = New System.Windows.Forms.PictureBox
        Me.Icon4 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView
        '
        Me.ListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView.BackColor = System.Drawing.Color.LightGray
        Me.ListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView.ForeColor = System.Drawing.Color.Black
        Me.ListView.HideSelection = False
        Me.ListView.Location = New System.Drawing.Point(276, 27)
        Me.ListView.Name = "ListView"
        Me.ListView.Size = New System.Drawing.Size(85, 18)
        Me.ListView.SmallImageList = Me.ImageList
        Me.ListView.TabIndex = 5
        Me.ListView.UseCompatibleStateImageBehavior = False
        Me.ListView.View = System.Windows.Forms.View.SmallIcon
        Me.ListView.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "To"
        Me.ColumnHeader1.Width = 130
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Department."
        Me.ColumnHeader2.Width = 300
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "받은쪽지_첨부파일.bmp")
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
        Me.SenderIDTitleLabel.Text = "보낸사람 :"
        '
        'ReceiveTimeTitleLabel
        '
        Me.ReceiveTimeTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.ReceiveTimeTitleLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ReceiveTimeTitleLabel.ForeColor = System.Drawing.Color.Black
        Me.ReceiveTimeTitleLabel.Location = New System.Drawing.Point(9, 28)
        Me.ReceiveTimeTitleLabel.Name = "ReceiveTimeTitleLabel"
        Me.ReceiveTimeTitleLabel.Size = New System.Drawing.Size(63, 15)
        Me.ReceiveTimeTitleLabel.TabIndex = 7
        Me.ReceiveTimeTitleLabel.Text = "받은일자 :"
        '
        'SenderIDLabel
        '
        Me.SenderIDLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SenderIDLabel.BackColor = System.Drawing.Color.Transparent
        Me.SenderIDLabel.ForeColor = System.Drawing.Color.Black
        Me.SenderIDLabel.Location = New System.Drawing.Point(74, 9)
        Me.SenderIDLabel.Name = "SenderIDLabel"
        Me.SenderIDLabel.Size = New System.Drawing.Size(280, 15)
        Me.SenderIDLabel.TabIndex = 8
        Me.SenderIDLabel.Text = ".."
        '
        'ReceiveTimeLabel
        '
        Me.ReceiveTimeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiveTimeLabel.BackColor = System.Drawing.Color.Transparent
        Me.ReceiveTimeLabel.ForeColor = System.Drawing.Color.Black
        Me.ReceiveTimeLabel.Location = New System.Drawing.Point(74, 28)
        Me.ReceiveTimeLabel.Name = "ReceiveTimeLabel"
        Me.ReceiveTimeLabel.Size = New System.Drawing.Size(280, 15)
        Me.ReceiveTimeLabel.TabIndex = 9
        Me.ReceiveTimeLabel.Text = ".."
        '
        'RichTextBox
        '
        Me.RichTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox.Location = New System.Drawing.Point(3, 77)
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.ReadOnly = True
        Me.RichTextBox.Size = New System.Drawing.Size(359, 216)
        Me.RichTextBox.TabIndex = 74
        Me.RichTextBox.Text = ""
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Label_Info)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.RichTextBox)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(367, 345)
        Me.Panel_OutLine.TabIndex = 101
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.AutoSize = True
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.CausesValidation = False
        Me.Label_Info.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Info.Location = New System.Drawing.Point(3, 302)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(29, 11)
        Me.Label_Info.TabIndex = 111
        Me.Label_Info.Text = "0000"
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(308, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 107
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(327, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 106
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Resource_Messenger.main_title_left
        Me.PictureBox_Icon.Location = New System.Drawing.Point(5, 5)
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
        Me.Panel_Main.Controls.Add(Me.ListView)
        Me.Panel_Main.Controls.Add(Me.SenderIDTitleLabel)
        Me.Panel_Main.Controls.Add(Me.ReceiveTimeTitleLabel)
        Me.Panel_Main.Controls.Add(Me.SenderIDLabel)
        Me.Panel_Main.Controls.Add(Me.ReceiveTimeLabel)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(365, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(346, 5)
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
        Me.Label_Title.Size = New System.Drawing.Size(57, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "받은 쪽지"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(365, 26)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImage = Resource_Messenger.받은쪽지_하단상태바
        Me.Panel2.Controls.Add(Me.LinkLabel6)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Controls.Add(Me.LinkLabel5)
        Me.Panel2.Controls.Add(Me.Icon5)
        Me.Panel2.Controls.Add(Me.LinkLabel4)
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.LinkLabel2)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.Icon1)
        Me.Panel2.Controls.Add(Me.Icon2)
        Me.Panel2.Controls.Add(Me.Icon3)
        Me.Panel2.Controls.Add(Me.Icon4)
        Me.Panel2.Location = New System.Drawing.Point(0, 318)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(365, 25)
        Me.Panel2.TabIndex = 100
        '
        'LinkLabel6
        '
        Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6.Location = New System.Drawing.Point(132, 8)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel6.TabIndex = 105
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "보관"
        Me.LinkLabel6.UseCompatibleTextRendering = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = Resource_Messenger.쪽지보관함_폴더열림
        Me.PictureBox1.Location = New System.Drawing.Point(107, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 18)
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Resource_Messenger.받은쪽지_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(347, 7)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 103
        Me.PictureBox_Resize.TabStop = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel5.Location = New System.Drawing.Point(296, 8)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel5.TabIndex = 86
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "대화"
        Me.LinkLabel5.UseCompatibleTextRendering = True
        '
        'Icon5
        '
        Me.Icon5.BackColor = System.Drawing.Color.Transparent
        Me.Icon5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon5.Image = Resource_Messenger.받은쪽지_대화
        Me.Icon5.Location = New System.Drawing.Point(277, 5)
        Me.Icon5.Name = "Icon5"
        Me.Icon5.Size = New System.Drawing.Size(16, 16)
        Me.Icon5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon5.TabIndex = 85
        Me.Icon5.TabStop = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel4.Location = New System.Drawing.Point(232, 8)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(38, 18)
        Me.LinkLabel4.TabIndex = 84
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "프로필"
        Me.LinkLabel4.UseCompatibleTextRendering = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Location = New System.Drawing.Point(180, 8)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel3.TabIndex = 83
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "삭제"
        Me.LinkLabel3.UseCompatibleTextRendering = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(74, 8)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel2.TabIndex = 82
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "전달"
        Me.LinkLabel2.UseCompatibleTextRendering = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(23, 8)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel1.TabIndex = 81
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "회신"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Icon1
        '
        Me.Icon1.BackColor = System.Drawing.Color.Transparent
        Me.Icon1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon1.Image = Resource_Messenger.쪽지보관함_회신
        Me.Icon1.Location = New System.Drawing.Point(5, 5)
        Me.Icon1.Name = "Icon1"
        Me.Icon1.Size = New System.Drawing.Size(14, 15)
        Me.Icon1.TabIndex = 77
        Me.Icon1.TabStop = False
        '
        'Icon2
        '
        Me.Icon2.BackColor = System.Drawing.Color.Transparent
        Me.Icon2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon2.Image = Resource_Messenger.쪽지보관함_전달
        Me.Icon2.Location = New System.Drawing.Point(56, 6)
        Me.Icon2.Name = "Icon2"
        Me.Icon2.Size = New System.Drawing.Size(14, 14)
        Me.Icon2.TabIndex = 78
        Me.Icon2.TabStop = False
        '
        'Icon3
        '
        Me.Icon3.BackColor = System.Drawing.Color.Transparent
        Me.Icon3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon3.Image = Resource_Messenger.쪽지보관함_삭제
        Me.Icon3.Location = New System.Drawing.Point(162, 5)
        Me.Icon3.Name = "Icon3"
        Me.Icon3.Size = New System.Drawing.Size(16, 16)
        Me.Icon3.TabIndex = 79
        Me.Icon3.TabStop = False
        '
        'Icon4
        '
        Me.Icon4.BackColor = System.Drawing.Color.Transparent
        Me.Icon4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon4.Image = Resource_Messenger.쪽지보관함_프로필
        Me.Icon4.Location = New System.Drawing.Point(213, 5)
        Me.Icon4.Name = "Icon4"
        Me.Icon4.Size = New System.Drawing.Size(16, 16)
        Me.Icon4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon4.TabIndex = 80
        Me.Icon4.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_MemoReceive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(367, 345)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(299, 288)
        Me.Name = "Form_MemoReceive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "받은 쪽지"
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SenderIDTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiveTimeTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SenderIDLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiveTimeLabel As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents RichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Icon1 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon2 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon3 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon4 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Icon5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel

End Class
