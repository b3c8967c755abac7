Partial Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_MemoBox))
        Me.TreeView = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Icon1 = New System.Windows.Forms.PictureBox
        Me.Icon2 = New System.Windows.Forms.PictureBox
        Me.Icon3 = New System.Windows.Forms.PictureBox
        Me.Icon4 = New System.Windows.Forms.PictureBox
        Me.Icon5 = New System.Windows.Forms.PictureBox
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.UserListView = New System.Windows.Forms.ListView
        Me.Header7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ListView = New System.Windows.Forms.ListView
        Me.Header1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Header6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.LabelReceiveTime = New System.Windows.Forms.Label
        Me.LabelSender = New System.Windows.Forms.Label
        Me.ReceiveTimeLabel = New System.Windows.Forms.Label
        Me.SenderLabel = New System.Windows.Forms.Label
        Me.RichTextBox = New System.Windows.Forms.RichTextBox
        Me.MiddleBar = New System.Windows.Forms.PictureBox
        Me.UserComboBox = New System.Windows.Forms.ComboBox
        Me.ComboBox = New System.Windows.Forms.ComboBox
        Me.SearchButton = New System.Windows.Forms.PictureBox
        Me.SearchText = New System.Windows.Forms.TextBox
        Me.TempRichTextBox = New System.Windows.Forms.RichTextBox
        Me.Panel_OutLine = New System.Windows.Forms.Panel
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.PictureBoxResize = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox
        Me.Panel_Main = New System.Windows.Forms.Panel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.Icon6 = New System.Windows.Forms.PictureBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox
        Me.MenuItem_쪽지 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_새쪽지보내기 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_Line1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_받은쪽지회신 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_받은쪽지전달 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_Line2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_선택쪽지삭제 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_Line3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_닫기 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_보기 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_상대방프로필보기 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_설정 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_항상위 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_환경설정 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_도움말 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_홈페이지가기 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        CType(Me.MiddleBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBoxResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.Icon6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView
        '
        Me.TreeView.AllowDrop = True
        Me.TreeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView.BackColor = System.Drawing.Color.White
        Me.TreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView.ForeColor = System.Drawing.Color.Black
        Me.TreeView.HideSelection = False
        Me.TreeView.ImageIndex = 0
        Me.TreeView.ImageList = Me.ImageList1
        Me.TreeView.Indent = 18
        Me.TreeView.ItemHeight = 20
        Me.TreeView.Location = New System.Drawing.Point(4, 101)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.PathSeparator = "/"
        Me.TreeView.Scrollable = False
        Me.TreeView.SelectedImageIndex = 0
        Me.TreeView.ShowLines = False
        Me.TreeView.ShowPlusMinus = False
        Me.TreeView.ShowRootLines = False
        Me.TreeView.Size = New System.Drawing.Size(184, 286)
        Me.TreeView.TabIndex = 63
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "쪽지보관함_폴더열림.bmp")
        Me.ImageList1.Images.SetKeyName(1, "쪽지보관함_폴더닫힘.bmp")
        Me.ImageList1.Images.SetKeyName(2, "쪽지보관함_쪽지함.bmp")
        Me.ImageList1.Images.SetKeyName(3, "쪽지보관함_대화함.bmp")
        '
        'Icon1
        '
        Me.Icon1.BackColor = System.Drawing.Color.White
        Me.Icon1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon1.Image = CType(Resource_Messenger.쪽지보관함_새쪽지, System.Drawing.Image)
        Me.Icon1.Location = New System.Drawing.Point(15, 28)
        Me.Icon1.Name = "Icon1"
        Me.Icon1.Size = New System.Drawing.Size(36, 36)
        Me.Icon1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon1.TabIndex = 66
        Me.Icon1.TabStop = False
        '
        'Icon2
        '
        Me.Icon2.BackColor = System.Drawing.Color.Transparent
        Me.Icon2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon2.Image = CType(Resource_Messenger.쪽지보관함_회신, System.Drawing.Image)
        Me.Icon2.Location = New System.Drawing.Point(99, 35)
        Me.Icon2.Name = "Icon2"
        Me.Icon2.Size = New System.Drawing.Size(14, 15)
        Me.Icon2.TabIndex = 67
        Me.Icon2.TabStop = False
        '
        'Icon3
        '
        Me.Icon3.BackColor = System.Drawing.Color.Transparent
        Me.Icon3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon3.Image = CType(Resource_Messenger.쪽지보관함_전달, System.Drawing.Image)
        Me.Icon3.Location = New System.Drawing.Point(150, 35)
        Me.Icon3.Name = "Icon3"
        Me.Icon3.Size = New System.Drawing.Size(14, 14)
        Me.Icon3.TabIndex = 68
        Me.Icon3.TabStop = False
        '
        'Icon4
        '
        Me.Icon4.BackColor = System.Drawing.Color.Transparent
        Me.Icon4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon4.Image = CType(Resource_Messenger.쪽지보관함_삭제, System.Drawing.Image)
        Me.Icon4.Location = New System.Drawing.Point(249, 34)
        Me.Icon4.Name = "Icon4"
        Me.Icon4.Size = New System.Drawing.Size(16, 16)
        Me.Icon4.TabIndex = 69
        Me.Icon4.TabStop = False
        '
        'Icon5
        '
        Me.Icon5.BackColor = System.Drawing.Color.Transparent
        Me.Icon5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon5.Image = CType(Resource_Messenger.쪽지보관함_프로필, System.Drawing.Image)
        Me.Icon5.Location = New System.Drawing.Point(300, 34)
        Me.Icon5.Name = "Icon5"
        Me.Icon5.Size = New System.Drawing.Size(16, 16)
        Me.Icon5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon5.TabIndex = 70
        Me.Icon5.TabStop = False
        '
        'SplitContainer
        '
        Me.SplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer.Location = New System.Drawing.Point(193, 126)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer.Panel1.Controls.Add(Me.UserListView)
        Me.SplitContainer.Panel1.Controls.Add(Me.ListView)
        Me.SplitContainer.Panel1MinSize = 120
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer.Panel2.Controls.Add(Me.LabelReceiveTime)
        Me.SplitContainer.Panel2.Controls.Add(Me.LabelSender)
        Me.SplitContainer.Panel2.Controls.Add(Me.ReceiveTimeLabel)
        Me.SplitContainer.Panel2.Controls.Add(Me.SenderLabel)
        Me.SplitContainer.Panel2.Controls.Add(Me.RichTextBox)
        Me.SplitContainer.Panel2.Controls.Add(Me.MiddleBar)
        Me.SplitContainer.Panel2MinSize = 120
        Me.SplitContainer.Size = New System.Drawing.Size(486, 261)
        Me.SplitContainer.SplitterDistance = 123
        Me.SplitContainer.TabIndex = 71
        '
        'UserListView
        '
        Me.UserListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.UserListView.AllowColumnReorder = True
        Me.UserListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserListView.BackColor = System.Drawing.Color.White
        Me.UserListView.BackgroundImageTiled = True
        Me.UserListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UserListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Header7, Me.Header8, Me.Header9, Me.Header10})
        Me.UserListView.Cursor = System.Windows.Forms.Cursors.Default
        Me.UserListView.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserListView.ForeColor = System.Drawing.Color.Black
        Me.UserListView.FullRowSelect = True
        Me.UserListView.HideSelection = False
        Me.UserListView.Location = New System.Drawing.Point(0, 0)
        Me.UserListView.Name = "UserListView"
        Me.UserListView.Size = New System.Drawing.Size(485, 122)
        Me.UserListView.TabIndex = 61
        Me.UserListView.UseCompatibleStateImageBehavior = False
        Me.UserListView.View = System.Windows.Forms.View.Details
        Me.UserListView.Visible = False
        '
        'Header7
        '
        Me.Header7.Text = "대화상대"
        Me.Header7.Width = 130
        '
        'Header8
        '
        Me.Header8.Text = "제목"
        Me.Header8.Width = 140
        '
        'Header9
        '
        Me.Header9.Text = "날짜"
        Me.Header9.Width = 130
        '
        'Header10
        '
        Me.Header10.Text = "크기"
        Me.Header10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ListView
        '
        Me.ListView.AllowColumnReorder = True
        Me.ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView.BackColor = System.Drawing.Color.White
        Me.ListView.BackgroundImageTiled = True
        Me.ListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Header1, Me.Header2, Me.Header4, Me.Header5, Me.Header6})
        Me.ListView.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView.ForeColor = System.Drawing.Color.Black
        Me.ListView.FullRowSelect = True
        Me.ListView.HideSelection = False
        Me.ListView.Location = New System.Drawing.Point(0, 0)
        Me.ListView.Name = "ListView"
        Me.ListView.Size = New System.Drawing.Size(485, 122)
        Me.ListView.TabIndex = 19
        Me.ListView.UseCompatibleStateImageBehavior = False
        Me.ListView.View = System.Windows.Forms.View.Details
        '
        'Header1
        '
        Me.Header1.Text = ""
        Me.Header1.Width = 50
        '
        'Header2
        '
        Me.Header2.Text = ""
        Me.Header2.Width = 90
        '
        'Header4
        '
        Me.Header4.Text = ""
        Me.Header4.Width = 90
        '
        'Header5
        '
        Me.Header5.Text = ""
        Me.Header5.Width = 150
        '
        'Header6
        '
        Me.Header6.Text = ""
        Me.Header6.Width = 90
        '
        'LabelReceiveTime
        '
        Me.LabelReceiveTime.BackColor = System.Drawing.Color.Transparent
        Me.LabelReceiveTime.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelReceiveTime.ForeColor = System.Drawing.Color.Black
        Me.LabelReceiveTime.Location = New System.Drawing.Point(7, 26)
        Me.LabelReceiveTime.Name = "LabelReceiveTime"
        Me.LabelReceiveTime.Size = New System.Drawing.Size(64, 12)
        Me.LabelReceiveTime.TabIndex = 61
        '
        'LabelSender
        '
        Me.LabelSender.BackColor = System.Drawing.Color.Transparent
        Me.LabelSender.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelSender.ForeColor = System.Drawing.Color.Black
        Me.LabelSender.Location = New System.Drawing.Point(7, 8)
        Me.LabelSender.Name = "LabelSender"
        Me.LabelSender.Size = New System.Drawing.Size(64, 12)
        Me.LabelSender.TabIndex = 60
        '
        'ReceiveTimeLabel
        '
        Me.ReceiveTimeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiveTimeLabel.BackColor = System.Drawing.Color.Transparent
        Me.ReceiveTimeLabel.ForeColor = System.Drawing.Color.Black
        Me.ReceiveTimeLabel.Location = New System.Drawing.Point(77, 26)
        Me.ReceiveTimeLabel.Name = "ReceiveTimeLabel"
        Me.ReceiveTimeLabel.Size = New System.Drawing.Size(403, 12)
        Me.ReceiveTimeLabel.TabIndex = 59
        '
        'SenderLabel
        '
        Me.SenderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SenderLabel.BackColor = System.Drawing.Color.Transparent
        Me.SenderLabel.ForeColor = System.Drawing.Color.Black
        Me.SenderLabel.Location = New System.Drawing.Point(77, 8)
        Me.SenderLabel.Name = "SenderLabel"
        Me.SenderLabel.Size = New System.Drawing.Size(403, 12)
        Me.SenderLabel.TabIndex = 58
        '
        'RichTextBox
        '
        Me.RichTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox.BackColor = System.Drawing.Color.White
        Me.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox.Location = New System.Drawing.Point(6, 50)
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.ReadOnly = True
        Me.RichTextBox.Size = New System.Drawing.Size(476, 78)
        Me.RichTextBox.TabIndex = 53
        Me.RichTextBox.Text = ""
        '
        'MiddleBar
        '
        Me.MiddleBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MiddleBar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MiddleBar.Location = New System.Drawing.Point(0, 0)
        Me.MiddleBar.Name = "MiddleBar"
        Me.MiddleBar.Size = New System.Drawing.Size(594, 46)
        Me.MiddleBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MiddleBar.TabIndex = 52
        Me.MiddleBar.TabStop = False
        '
        'UserComboBox
        '
        Me.UserComboBox.BackColor = System.Drawing.Color.White
        Me.UserComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserComboBox.FormattingEnabled = True
        Me.UserComboBox.ItemHeight = 12
        Me.UserComboBox.Items.AddRange(New Object() {"이름", "내용"})
        Me.UserComboBox.Location = New System.Drawing.Point(196, 100)
        Me.UserComboBox.Name = "UserComboBox"
        Me.UserComboBox.Size = New System.Drawing.Size(111, 20)
        Me.UserComboBox.TabIndex = 62
        Me.UserComboBox.Visible = False
        '
        'ComboBox
        '
        Me.ComboBox.BackColor = System.Drawing.Color.White
        Me.ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox.FormattingEnabled = True
        Me.ComboBox.ItemHeight = 12
        Me.ComboBox.Items.AddRange(New Object() {"이름", "내용"})
        Me.ComboBox.Location = New System.Drawing.Point(196, 100)
        Me.ComboBox.Name = "ComboBox"
        Me.ComboBox.Size = New System.Drawing.Size(111, 20)
        Me.ComboBox.TabIndex = 60
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.Image = CType(Resource_Messenger.쪽지보관함_검색버튼, System.Drawing.Image)
        Me.SearchButton.Location = New System.Drawing.Point(654, 100)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(24, 22)
        Me.SearchButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SearchButton.TabIndex = 59
        Me.SearchButton.TabStop = False
        Me.ToolTip1.SetToolTip(Me.SearchButton, "검색")
        '
        'SearchText
        '
        Me.SearchText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchText.BackColor = System.Drawing.Color.White
        Me.SearchText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchText.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchText.ForeColor = System.Drawing.Color.Black
        Me.SearchText.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.SearchText.Location = New System.Drawing.Point(3, 5)
        Me.SearchText.Name = "SearchText"
        Me.SearchText.Size = New System.Drawing.Size(325, 14)
        Me.SearchText.TabIndex = 58
        '
        'TempRichTextBox
        '
        Me.TempRichTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TempRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TempRichTextBox.Location = New System.Drawing.Point(91, 312)
        Me.TempRichTextBox.Name = "TempRichTextBox"
        Me.TempRichTextBox.ReadOnly = True
        Me.TempRichTextBox.Size = New System.Drawing.Size(84, 71)
        Me.TempRichTextBox.TabIndex = 74
        Me.TempRichTextBox.Text = ""
        Me.TempRichTextBox.Visible = False
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Controls.Add(Me.Panel1)
        Me.Panel_OutLine.Controls.Add(Me.UserComboBox)
        Me.Panel_OutLine.Controls.Add(Me.ComboBox)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.TempRichTextBox)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.SearchButton)
        Me.Panel_OutLine.Controls.Add(Me.TreeView)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.SplitContainer)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(685, 418)
        Me.Panel_OutLine.TabIndex = 101
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = CType(Resource_Messenger.최소화1, System.Drawing.Image)
        Me.PictureBox_Min.Location = New System.Drawing.Point(624, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 105
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = CType(Resource_Messenger.최대화1, System.Drawing.Image)
        Me.PictureBox_Max.Location = New System.Drawing.Point(644, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 104
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImage = CType(Resource_Messenger.대화창_하단막대, System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.LabelInfo)
        Me.Panel2.Controls.Add(Me.PictureBoxResize)
        Me.Panel2.Location = New System.Drawing.Point(0, 391)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(683, 25)
        Me.Panel2.TabIndex = 103
        '
        'LabelInfo
        '
        Me.LabelInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelInfo.Location = New System.Drawing.Point(3, 8)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(656, 12)
        Me.LabelInfo.TabIndex = 103
        '
        'PictureBoxResize
        '
        Me.PictureBoxResize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxResize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBoxResize.Image = CType(Resource_Messenger.받은쪽지_크기조절, System.Drawing.Image)
        Me.PictureBoxResize.Location = New System.Drawing.Point(665, 7)
        Me.PictureBoxResize.Name = "PictureBoxResize"
        Me.PictureBoxResize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBoxResize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxResize.TabIndex = 102
        Me.PictureBoxResize.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.SearchText)
        Me.Panel1.Location = New System.Drawing.Point(313, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(331, 20)
        Me.Panel1.TabIndex = 101
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = CType(Resource_Messenger.main_title_left, System.Drawing.Image)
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
        Me.Panel_Main.Controls.Add(Me.LinkLabel6)
        Me.Panel_Main.Controls.Add(Me.Icon6)
        Me.Panel_Main.Controls.Add(Me.MenuStrip1)
        Me.Panel_Main.Controls.Add(Me.LinkLabel5)
        Me.Panel_Main.Controls.Add(Me.LinkLabel4)
        Me.Panel_Main.Controls.Add(Me.LinkLabel3)
        Me.Panel_Main.Controls.Add(Me.LinkLabel2)
        Me.Panel_Main.Controls.Add(Me.LinkLabel1)
        Me.Panel_Main.Controls.Add(Me.Icon1)
        Me.Panel_Main.Controls.Add(Me.Icon2)
        Me.Panel_Main.Controls.Add(Me.Icon3)
        Me.Panel_Main.Controls.Add(Me.Icon4)
        Me.Panel_Main.Controls.Add(Me.Icon5)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(683, 69)
        Me.Panel_Main.TabIndex = 98
        '
        'LinkLabel6
        '
        Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6.Location = New System.Drawing.Point(220, 37)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel6.TabIndex = 79
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "보관"
        Me.LinkLabel6.UseCompatibleTextRendering = True
        '
        'Icon6
        '
        Me.Icon6.BackColor = System.Drawing.Color.Transparent
        Me.Icon6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon6.Image = CType(Resource_Messenger.쪽지보관함_폴더열림, System.Drawing.Image)
        Me.Icon6.Location = New System.Drawing.Point(198, 32)
        Me.Icon6.Name = "Icon6"
        Me.Icon6.Size = New System.Drawing.Size(21, 20)
        Me.Icon6.TabIndex = 78
        Me.Icon6.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_쪽지, Me.MenuItem_보기, Me.MenuItem_설정, Me.MenuItem_도움말})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(683, 24)
        Me.MenuStrip1.TabIndex = 77
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel5.Location = New System.Drawing.Point(318, 37)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(38, 18)
        Me.LinkLabel5.TabIndex = 76
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "프로필"
        Me.LinkLabel5.UseCompatibleTextRendering = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel4.Location = New System.Drawing.Point(267, 37)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel4.TabIndex = 75
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "삭제"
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
        Me.LinkLabel3.Location = New System.Drawing.Point(168, 37)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel3.TabIndex = 74
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "전달"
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
        Me.LinkLabel2.Location = New System.Drawing.Point(117, 37)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel2.TabIndex = 73
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "회신"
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
        Me.LinkLabel1.Location = New System.Drawing.Point(53, 37)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(38, 18)
        Me.LinkLabel1.TabIndex = 72
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "새쪽지"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = CType(Resource_Messenger.닫기1, System.Drawing.Image)
        Me.PictureBox_Close.Location = New System.Drawing.Point(664, 5)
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
        Me.Label_Title.Location = New System.Drawing.Point(27, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(69, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "쪽지 보관함"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(683, 26)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'MenuItem_쪽지
        '
        Me.MenuItem_쪽지.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_새쪽지보내기, Me.MenuItem_Line1, Me.MenuItem_받은쪽지회신, Me.MenuItem_받은쪽지전달, Me.MenuItem_Line2, Me.MenuItem_선택쪽지삭제, Me.MenuItem_Line3, Me.MenuItem_닫기})
        Me.MenuItem_쪽지.Name = "MenuItem_쪽지"
        Me.MenuItem_쪽지.Size = New System.Drawing.Size(62, 20)
        Me.MenuItem_쪽지.Text = "쪽지(&M)"
        '
        'MenuItem_새쪽지보내기
        '
        Me.MenuItem_새쪽지보내기.BackColor = System.Drawing.SystemColors.Control
        Me.MenuItem_새쪽지보내기.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_새쪽지보내기.Name = "MenuItem_새쪽지보내기"
        Me.MenuItem_새쪽지보내기.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_새쪽지보내기.Text = "새 쪽지 보내기(&N).."
        '
        'MenuItem_Line1
        '
        Me.MenuItem_Line1.Name = "MenuItem_Line1"
        Me.MenuItem_Line1.Size = New System.Drawing.Size(174, 6)
        '
        'MenuItem_받은쪽지회신
        '
        Me.MenuItem_받은쪽지회신.BackColor = System.Drawing.SystemColors.Control
        Me.MenuItem_받은쪽지회신.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_받은쪽지회신.Name = "MenuItem_받은쪽지회신"
        Me.MenuItem_받은쪽지회신.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_받은쪽지회신.Text = "받은 쪽지 회신(&R).."
        '
        'MenuItem_받은쪽지전달
        '
        Me.MenuItem_받은쪽지전달.BackColor = System.Drawing.SystemColors.Control
        Me.MenuItem_받은쪽지전달.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_받은쪽지전달.Name = "MenuItem_받은쪽지전달"
        Me.MenuItem_받은쪽지전달.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_받은쪽지전달.Text = "받은 쪽지 전달(&S).."
        '
        'MenuItem_Line2
        '
        Me.MenuItem_Line2.Name = "MenuItem_Line2"
        Me.MenuItem_Line2.Size = New System.Drawing.Size(174, 6)
        '
        'MenuItem_선택쪽지삭제
        '
        Me.MenuItem_선택쪽지삭제.BackColor = System.Drawing.SystemColors.Control
        Me.MenuItem_선택쪽지삭제.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_선택쪽지삭제.Name = "MenuItem_선택쪽지삭제"
        Me.MenuItem_선택쪽지삭제.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_선택쪽지삭제.Text = "선택 쪽지 삭제"
        '
        'MenuItem_Line3
        '
        Me.MenuItem_Line3.Name = "MenuItem_Line3"
        Me.MenuItem_Line3.Size = New System.Drawing.Size(174, 6)
        '
        'MenuItem_닫기
        '
        Me.MenuItem_닫기.BackColor = System.Drawing.SystemColors.Control
        Me.MenuItem_닫기.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_닫기.Name = "MenuItem_닫기"
        Me.MenuItem_닫기.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_닫기.Text = "닫기(&E)"
        '
        'MenuItem_보기
        '
        Me.MenuItem_보기.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_상대방프로필보기})
        Me.MenuItem_보기.Name = "MenuItem_보기"
        Me.MenuItem_보기.Size = New System.Drawing.Size(59, 20)
        Me.MenuItem_보기.Text = "보기(&V)"
        '
        'MenuItem_상대방프로필보기
        '
        Me.MenuItem_상대방프로필보기.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_상대방프로필보기.Name = "MenuItem_상대방프로필보기"
        Me.MenuItem_상대방프로필보기.Size = New System.Drawing.Size(199, 22)
        Me.MenuItem_상대방프로필보기.Text = "상대방 프로필 보기(&P).."
        '
        'MenuItem_설정
        '
        Me.MenuItem_설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_항상위, Me.MenuItem_환경설정})
        Me.MenuItem_설정.Name = "MenuItem_설정"
        Me.MenuItem_설정.Size = New System.Drawing.Size(59, 20)
        Me.MenuItem_설정.Text = "설정(&S)"
        '
        'MenuItem_항상위
        '
        Me.MenuItem_항상위.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_항상위.Name = "MenuItem_항상위"
        Me.MenuItem_항상위.Size = New System.Drawing.Size(147, 22)
        Me.MenuItem_항상위.Text = "항상 위(&A)"
        '
        'MenuItem_환경설정
        '
        Me.MenuItem_환경설정.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_환경설정.Name = "MenuItem_환경설정"
        Me.MenuItem_환경설정.Size = New System.Drawing.Size(147, 22)
        Me.MenuItem_환경설정.Text = "환경 설정(&S).."
        '
        'MenuItem_도움말
        '
        Me.MenuItem_도움말.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_홈페이지가기})
        Me.MenuItem_도움말.Name = "MenuItem_도움말"
        Me.MenuItem_도움말.Size = New System.Drawing.Size(59, 20)
        Me.MenuItem_도움말.Text = "정보(&H)"
        '
        'MenuItem_홈페이지가기
        '
        Me.MenuItem_홈페이지가기.ForeColor = System.Drawing.Color.Black
        Me.MenuItem_홈페이지가기.Name = "MenuItem_홈페이지가기"
        Me.MenuItem_홈페이지가기.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem_홈페이지가기.Text = "홈페이지 가기(&G).."
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_MemoBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(685, 418)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(685, 418)
        Me.Name = "Form_MemoBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "쪽지 보관함"
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.Panel2.PerformLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        CType(Me.MiddleBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBoxResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.Icon6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
