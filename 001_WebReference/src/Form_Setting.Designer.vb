<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Setting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Setting))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Apply_Button1 = New System.Windows.Forms.Button()
        Me.Cancel_Button1 = New System.Windows.Forms.Button()
        Me.Ok_Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FileReceivePath = New System.Windows.Forms.TextBox()
        Me.FolderButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MemoReceiveCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AutoOrgnExpandAll = New System.Windows.Forms.CheckBox()
        Me.ToolTipViewType_UserHP = New System.Windows.Forms.CheckBox()
        Me.ToolTipViewType_UserTel = New System.Windows.Forms.CheckBox()
        Me.ToolTipViewType_UserName = New System.Windows.Forms.CheckBox()
        Me.ToolTipViewType_UserID = New System.Windows.Forms.CheckBox()
        Me.ToolTipViewType_UserPart = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UserViewTypeCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DoubleClickProcessCombo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AutoLoginCheck = New System.Windows.Forms.CheckBox()
        Me.AutoStartCheck = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Apply_Button2 = New System.Windows.Forms.Button()
        Me.Cancel_Button2 = New System.Windows.Forms.Button()
        Me.Ok_Button2 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.AlarmWaveEffect = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.WaitFlagMinute = New System.Windows.Forms.ComboBox()
        Me.WaitFlagCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DialogApproCheck = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AlarmWindowHideSecond = New System.Windows.Forms.ComboBox()
        Me.DialogAlarmCheck = New System.Windows.Forms.CheckBox()
        Me.UserLoginAlarmCheck = New System.Windows.Forms.CheckBox()
        Me.AlarmWindowHideFlagCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MemoReceiveHideSecond = New System.Windows.Forms.ComboBox()
        Me.MemoReceiveTypeRadio2 = New System.Windows.Forms.RadioButton()
        Me.MemoReceiveTypeRadio1 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Apply_Button3 = New System.Windows.Forms.Button()
        Me.Cancel_Button3 = New System.Windows.Forms.Button()
        Me.Ok_Button3 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.DialogEndProcessCombo = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Apply_Button5 = New System.Windows.Forms.Button()
        Me.Cancel_Button5 = New System.Windows.Forms.Button()
        Me.Ok_Button5 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LinkURLText = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LinkText = New System.Windows.Forms.TextBox()
        Me.LinkListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TextBox_ChangePassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TextBox_PrevPassword = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Apply_Button4 = New System.Windows.Forms.Button()
        Me.Cancel_Button4 = New System.Windows.Forms.Button()
        Me.Ok_Button4 = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.MessengerServerPortNoText = New System.Windows.Forms.TextBox()
        Me.MessengerServerPortNoLabel = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.MessengerServerIPText = New System.Windows.Forms.TextBox()
        Me.MessengerServerIPLabel = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DownloaderLabel1 = New System.Windows.Forms.Label()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.Location = New System.Drawing.Point(4, 78)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 394)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Apply_Button1)
        Me.TabPage1.Controls.Add(Me.Cancel_Button1)
        Me.TabPage1.Controls.Add(Me.Ok_Button1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(408, 368)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "일반"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Apply_Button1
        '
        Me.Apply_Button1.Enabled = False
        Me.Apply_Button1.ForeColor = System.Drawing.Color.Black
        Me.Apply_Button1.Location = New System.Drawing.Point(346, 337)
        Me.Apply_Button1.Name = "Apply_Button1"
        Me.Apply_Button1.Size = New System.Drawing.Size(54, 25)
        Me.Apply_Button1.TabIndex = 44
        Me.Apply_Button1.Text = "적용"
        Me.Apply_Button1.UseVisualStyleBackColor = True
        '
        'Cancel_Button1
        '
        Me.Cancel_Button1.ForeColor = System.Drawing.Color.Black
        Me.Cancel_Button1.Location = New System.Drawing.Point(287, 337)
        Me.Cancel_Button1.Name = "Cancel_Button1"
        Me.Cancel_Button1.Size = New System.Drawing.Size(54, 25)
        Me.Cancel_Button1.TabIndex = 43
        Me.Cancel_Button1.Text = "취소"
        Me.Cancel_Button1.UseVisualStyleBackColor = True
        '
        'Ok_Button1
        '
        Me.Ok_Button1.ForeColor = System.Drawing.Color.Black
        Me.Ok_Button1.Location = New System.Drawing.Point(228, 337)
        Me.Ok_Button1.Name = "Ok_Button1"
        Me.Ok_Button1.Size = New System.Drawing.Size(54, 25)
        Me.Ok_Button1.TabIndex = 42
        Me.Ok_Button1.Text = "확인"
        Me.Ok_Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.FolderButton)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 277)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(395, 52)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " 파일 "
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.FileReceivePath)
        Me.Panel1.Location = New System.Drawing.Point(109, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(209, 21)
        Me.Panel1.TabIndex = 102
        '
        'FileReceivePath
        '
        Me.FileReceivePath.BackColor = System.Drawing.Color.White
        Me.FileReceivePath.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileReceivePath.ForeColor = System.Drawing.Color.Black
        Me.FileReceivePath.Location = New System.Drawing.Point(3, 5)
        Me.FileReceivePath.Name = "FileReceivePath"
        Me.FileReceivePath.ReadOnly = True
        Me.FileReceivePath.Size = New System.Drawing.Size(203, 14)
        Me.FileReceivePath.TabIndex = 23
        '
        'FolderButton
        '
        Me.FolderButton.ForeColor = System.Drawing.Color.Black
        Me.FolderButton.Location = New System.Drawing.Point(323, 18)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(60, 23)
        Me.FolderButton.TabIndex = 24
        Me.FolderButton.Text = "변경"
        Me.FolderButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(24, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "받을 경로"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.MemoReceiveCheck)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 227)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(395, 45)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " 쪽지 "
        '
        'MemoReceiveCheck
        '
        Me.MemoReceiveCheck.AutoSize = True
        Me.MemoReceiveCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MemoReceiveCheck.ForeColor = System.Drawing.Color.Black
        Me.MemoReceiveCheck.Location = New System.Drawing.Point(27, 19)
        Me.MemoReceiveCheck.Name = "MemoReceiveCheck"
        Me.MemoReceiveCheck.Size = New System.Drawing.Size(168, 16)
        Me.MemoReceiveCheck.TabIndex = 22
        Me.MemoReceiveCheck.Text = "쪽지 보낼때 수신확인 체크"
        Me.MemoReceiveCheck.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AutoOrgnExpandAll)
        Me.GroupBox1.Controls.Add(Me.ToolTipViewType_UserHP)
        Me.GroupBox1.Controls.Add(Me.ToolTipViewType_UserTel)
        Me.GroupBox1.Controls.Add(Me.ToolTipViewType_UserName)
        Me.GroupBox1.Controls.Add(Me.ToolTipViewType_UserID)
        Me.GroupBox1.Controls.Add(Me.ToolTipViewType_UserPart)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.UserViewTypeCombo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DoubleClickProcessCombo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.AutoLoginCheck)
        Me.GroupBox1.Controls.Add(Me.AutoStartCheck)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 215)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " 일반 "
        '
        'AutoOrgnExpandAll
        '
        Me.AutoOrgnExpandAll.AutoSize = True
        Me.AutoOrgnExpandAll.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AutoOrgnExpandAll.ForeColor = System.Drawing.Color.Black
        Me.AutoOrgnExpandAll.Location = New System.Drawing.Point(27, 59)
        Me.AutoOrgnExpandAll.Name = "AutoOrgnExpandAll"
        Me.AutoOrgnExpandAll.Size = New System.Drawing.Size(156, 16)
        Me.AutoOrgnExpandAll.TabIndex = 14
        Me.AutoOrgnExpandAll.Text = "로그인시 그룹 모두 확장"
        Me.AutoOrgnExpandAll.UseVisualStyleBackColor = True
        '
        'ToolTipViewType_UserHP
        '
        Me.ToolTipViewType_UserHP.AutoSize = True
        Me.ToolTipViewType_UserHP.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ToolTipViewType_UserHP.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserHP.Location = New System.Drawing.Point(136, 188)
        Me.ToolTipViewType_UserHP.Name = "ToolTipViewType_UserHP"
        Me.ToolTipViewType_UserHP.Size = New System.Drawing.Size(88, 16)
        Me.ToolTipViewType_UserHP.TabIndex = 21
        Me.ToolTipViewType_UserHP.Text = "휴대폰 번호"
        Me.ToolTipViewType_UserHP.UseVisualStyleBackColor = True
        '
        'ToolTipViewType_UserTel
        '
        Me.ToolTipViewType_UserTel.AutoSize = True
        Me.ToolTipViewType_UserTel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ToolTipViewType_UserTel.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserTel.Location = New System.Drawing.Point(238, 166)
        Me.ToolTipViewType_UserTel.Name = "ToolTipViewType_UserTel"
        Me.ToolTipViewType_UserTel.Size = New System.Drawing.Size(72, 16)
        Me.ToolTipViewType_UserTel.TabIndex = 20
        Me.ToolTipViewType_UserTel.Text = "전화번호"
        Me.ToolTipViewType_UserTel.UseVisualStyleBackColor = True
        '
        'ToolTipViewType_UserName
        '
        Me.ToolTipViewType_UserName.AutoSize = True
        Me.ToolTipViewType_UserName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ToolTipViewType_UserName.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserName.Location = New System.Drawing.Point(136, 166)
        Me.ToolTipViewType_UserName.Name = "ToolTipViewType_UserName"
        Me.ToolTipViewType_UserName.Size = New System.Drawing.Size(48, 16)
        Me.ToolTipViewType_UserName.TabIndex = 19
        Me.ToolTipViewType_UserName.Text = "이름"
        Me.ToolTipViewType_UserName.UseVisualStyleBackColor = True
        '
        'ToolTipViewType_UserID
        '
        Me.ToolTipViewType_UserID.AutoSize = True
        Me.ToolTipViewType_UserID.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ToolTipViewType_UserID.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserID.Location = New System.Drawing.Point(238, 144)
        Me.ToolTipViewType_UserID.Name = "ToolTipViewType_UserID"
        Me.ToolTipViewType_UserID.Size = New System.Drawing.Size(60, 16)
        Me.ToolTipViewType_UserID.TabIndex = 18
        Me.ToolTipViewType_UserID.Text = "아이디"
        Me.ToolTipViewType_UserID.UseVisualStyleBackColor = True
        '
        'ToolTipViewType_UserPart
        '
        Me.ToolTipViewType_UserPart.AutoSize = True
        Me.ToolTipViewType_UserPart.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ToolTipViewType_UserPart.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserPart.Location = New System.Drawing.Point(136, 144)
        Me.ToolTipViewType_UserPart.Name = "ToolTipViewType_UserPart"
        Me.ToolTipViewType_UserPart.Size = New System.Drawing.Size(48, 16)
        Me.ToolTipViewType_UserPart.TabIndex = 17
        Me.ToolTipViewType_UserPart.Text = "부서"
        Me.ToolTipViewType_UserPart.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(24, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "툴팁 보기"
        '
        'UserViewTypeCombo
        '
        Me.UserViewTypeCombo.BackColor = System.Drawing.Color.White
        Me.UserViewTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserViewTypeCombo.FormattingEnabled = True
        Me.UserViewTypeCombo.Items.AddRange(New Object() {"[직급] 이름", "[아이디] 이름", "이름만"})
        Me.UserViewTypeCombo.Location = New System.Drawing.Point(206, 108)
        Me.UserViewTypeCombo.Name = "UserViewTypeCombo"
        Me.UserViewTypeCombo.Size = New System.Drawing.Size(158, 20)
        Me.UserViewTypeCombo.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(24, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "사원 보기 방식"
        '
        'DoubleClickProcessCombo
        '
        Me.DoubleClickProcessCombo.BackColor = System.Drawing.Color.White
        Me.DoubleClickProcessCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DoubleClickProcessCombo.FormattingEnabled = True
        Me.DoubleClickProcessCombo.ItemHeight = 12
        Me.DoubleClickProcessCombo.Items.AddRange(New Object() {"대화하기", "쪽지보내기"})
        Me.DoubleClickProcessCombo.Location = New System.Drawing.Point(206, 83)
        Me.DoubleClickProcessCombo.Name = "DoubleClickProcessCombo"
        Me.DoubleClickProcessCombo.Size = New System.Drawing.Size(158, 20)
        Me.DoubleClickProcessCombo.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "상대방 더블클릭시"
        '
        'AutoLoginCheck
        '
        Me.AutoLoginCheck.AutoSize = True
        Me.AutoLoginCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AutoLoginCheck.ForeColor = System.Drawing.Color.Black
        Me.AutoLoginCheck.Location = New System.Drawing.Point(27, 40)
        Me.AutoLoginCheck.Name = "AutoLoginCheck"
        Me.AutoLoginCheck.Size = New System.Drawing.Size(192, 16)
        Me.AutoLoginCheck.TabIndex = 13
        Me.AutoLoginCheck.Text = "메신저 실행시 자동으로 로그인"
        Me.AutoLoginCheck.UseVisualStyleBackColor = True
        '
        'AutoStartCheck
        '
        Me.AutoStartCheck.AutoSize = True
        Me.AutoStartCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AutoStartCheck.ForeColor = System.Drawing.Color.Black
        Me.AutoStartCheck.Location = New System.Drawing.Point(27, 21)
        Me.AutoStartCheck.Name = "AutoStartCheck"
        Me.AutoStartCheck.Size = New System.Drawing.Size(180, 16)
        Me.AutoStartCheck.TabIndex = 12
        Me.AutoStartCheck.Text = "윈도우 시작시 자동으로 실행"
        Me.AutoStartCheck.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Apply_Button2)
        Me.TabPage2.Controls.Add(Me.Cancel_Button2)
        Me.TabPage2.Controls.Add(Me.Ok_Button2)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(408, 368)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "알림/소리 설정"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Apply_Button2
        '
        Me.Apply_Button2.Enabled = False
        Me.Apply_Button2.ForeColor = System.Drawing.Color.Black
        Me.Apply_Button2.Location = New System.Drawing.Point(346, 337)
        Me.Apply_Button2.Name = "Apply_Button2"
        Me.Apply_Button2.Size = New System.Drawing.Size(54, 25)
        Me.Apply_Button2.TabIndex = 47
        Me.Apply_Button2.Text = "적용"
        Me.Apply_Button2.UseVisualStyleBackColor = True
        '
        'Cancel_Button2
        '
        Me.Cancel_Button2.ForeColor = System.Drawing.Color.Black
        Me.Cancel_Button2.Location = New System.Drawing.Point(287, 337)
        Me.Cancel_Button2.Name = "Cancel_Button2"
        Me.Cancel_Button2.Size = New System.Drawing.Size(54, 25)
        Me.Cancel_Button2.TabIndex = 46
        Me.Cancel_Button2.Text = "취소"
        Me.Cancel_Button2.UseVisualStyleBackColor = True
        '
        'Ok_Button2
        '
        Me.Ok_Button2.ForeColor = System.Drawing.Color.Black
        Me.Ok_Button2.Location = New System.Drawing.Point(228, 337)
        Me.Ok_Button2.Name = "Ok_Button2"
        Me.Ok_Button2.Size = New System.Drawing.Size(54, 25)
        Me.Ok_Button2.TabIndex = 45
        Me.Ok_Button2.Text = "확인"
        Me.Ok_Button2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.AlarmWaveEffect)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 286)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(395, 45)
        Me.GroupBox7.TabIndex = 42
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " 소리 "
        '
        'AlarmWaveEffect
        '
        Me.AlarmWaveEffect.AutoSize = True
        Me.AlarmWaveEffect.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AlarmWaveEffect.ForeColor = System.Drawing.Color.Black
        Me.AlarmWaveEffect.Location = New System.Drawing.Point(27, 19)
        Me.AlarmWaveEffect.Name = "AlarmWaveEffect"
        Me.AlarmWaveEffect.Size = New System.Drawing.Size(120, 16)
        Me.AlarmWaveEffect.TabIndex = 37
        Me.AlarmWaveEffect.Text = "알림 시 소리 사용"
        Me.AlarmWaveEffect.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.WaitFlagMinute)
        Me.GroupBox6.Controls.Add(Me.WaitFlagCheck)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 231)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(395, 52)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " 자리비움 "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(327, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 12)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "분 후"
        '
        'WaitFlagMinute
        '
        Me.WaitFlagMinute.BackColor = System.Drawing.Color.White
        Me.WaitFlagMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WaitFlagMinute.ForeColor = System.Drawing.Color.Black
        Me.WaitFlagMinute.FormattingEnabled = True
        Me.WaitFlagMinute.Items.AddRange(New Object() {"1", "3", "5", "8", "10", "30", "60"})
        Me.WaitFlagMinute.Location = New System.Drawing.Point(266, 19)
        Me.WaitFlagMinute.Name = "WaitFlagMinute"
        Me.WaitFlagMinute.Size = New System.Drawing.Size(50, 20)
        Me.WaitFlagMinute.TabIndex = 36
        '
        'WaitFlagCheck
        '
        Me.WaitFlagCheck.AutoSize = True
        Me.WaitFlagCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.WaitFlagCheck.ForeColor = System.Drawing.Color.Black
        Me.WaitFlagCheck.Location = New System.Drawing.Point(27, 22)
        Me.WaitFlagCheck.Name = "WaitFlagCheck"
        Me.WaitFlagCheck.Size = New System.Drawing.Size(232, 16)
        Me.WaitFlagCheck.TabIndex = 35
        Me.WaitFlagCheck.Text = "다음 시간이 지나면 자리비움으로 표시"
        Me.WaitFlagCheck.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DialogApproCheck)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.AlarmWindowHideSecond)
        Me.GroupBox5.Controls.Add(Me.DialogAlarmCheck)
        Me.GroupBox5.Controls.Add(Me.UserLoginAlarmCheck)
        Me.GroupBox5.Controls.Add(Me.AlarmWindowHideFlagCheck)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 92)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(395, 133)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " 알림 창 "
        '
        'DialogApproCheck
        '
        Me.DialogApproCheck.AutoSize = True
        Me.DialogApproCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DialogApproCheck.ForeColor = System.Drawing.Color.Black
        Me.DialogApproCheck.Location = New System.Drawing.Point(52, 110)
        Me.DialogApproCheck.Name = "DialogApproCheck"
        Me.DialogApproCheck.Size = New System.Drawing.Size(152, 16)
        Me.DialogApproCheck.TabIndex = 41
        Me.DialogApproCheck.Text = "신규 결재요청시 알리기"
        Me.DialogApproCheck.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(27, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 12)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "알림창 보이기"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(195, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 12)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "초 후"
        '
        'AlarmWindowHideSecond
        '
        Me.AlarmWindowHideSecond.BackColor = System.Drawing.Color.White
        Me.AlarmWindowHideSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlarmWindowHideSecond.ForeColor = System.Drawing.Color.Black
        Me.AlarmWindowHideSecond.FormattingEnabled = True
        Me.AlarmWindowHideSecond.Items.AddRange(New Object() {"3", "5", "8", "10", "15", "30", "600", "3600"})
        Me.AlarmWindowHideSecond.Location = New System.Drawing.Point(135, 41)
        Me.AlarmWindowHideSecond.Name = "AlarmWindowHideSecond"
        Me.AlarmWindowHideSecond.Size = New System.Drawing.Size(50, 20)
        Me.AlarmWindowHideSecond.TabIndex = 32
        '
        'DialogAlarmCheck
        '
        Me.DialogAlarmCheck.AutoSize = True
        Me.DialogAlarmCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DialogAlarmCheck.ForeColor = System.Drawing.Color.Black
        Me.DialogAlarmCheck.Location = New System.Drawing.Point(52, 88)
        Me.DialogAlarmCheck.Name = "DialogAlarmCheck"
        Me.DialogAlarmCheck.Size = New System.Drawing.Size(192, 16)
        Me.DialogAlarmCheck.TabIndex = 34
        Me.DialogAlarmCheck.Text = "대화 요청시 알림창으로 알리기"
        Me.DialogAlarmCheck.UseVisualStyleBackColor = True
        '
        'UserLoginAlarmCheck
        '
        Me.UserLoginAlarmCheck.AutoSize = True
        Me.UserLoginAlarmCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserLoginAlarmCheck.ForeColor = System.Drawing.Color.Black
        Me.UserLoginAlarmCheck.Location = New System.Drawing.Point(52, 67)
        Me.UserLoginAlarmCheck.Name = "UserLoginAlarmCheck"
        Me.UserLoginAlarmCheck.Size = New System.Drawing.Size(140, 16)
        Me.UserLoginAlarmCheck.TabIndex = 33
        Me.UserLoginAlarmCheck.Text = "사원 로그인시 알리기"
        Me.UserLoginAlarmCheck.UseVisualStyleBackColor = True
        '
        'AlarmWindowHideFlagCheck
        '
        Me.AlarmWindowHideFlagCheck.AutoSize = True
        Me.AlarmWindowHideFlagCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AlarmWindowHideFlagCheck.ForeColor = System.Drawing.Color.Black
        Me.AlarmWindowHideFlagCheck.Location = New System.Drawing.Point(52, 45)
        Me.AlarmWindowHideFlagCheck.Name = "AlarmWindowHideFlagCheck"
        Me.AlarmWindowHideFlagCheck.Size = New System.Drawing.Size(76, 16)
        Me.AlarmWindowHideFlagCheck.TabIndex = 31
        Me.AlarmWindowHideFlagCheck.Text = "자동 숨김"
        Me.AlarmWindowHideFlagCheck.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.MemoReceiveHideSecond)
        Me.GroupBox4.Controls.Add(Me.MemoReceiveTypeRadio2)
        Me.GroupBox4.Controls.Add(Me.MemoReceiveTypeRadio1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(395, 80)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " 메시지 / 쪽지"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(50, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 12)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "알림 후 숨기기"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(204, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "초 후"
        '
        'MemoReceiveHideSecond
        '
        Me.MemoReceiveHideSecond.BackColor = System.Drawing.Color.White
        Me.MemoReceiveHideSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MemoReceiveHideSecond.ForeColor = System.Drawing.Color.Black
        Me.MemoReceiveHideSecond.FormattingEnabled = True
        Me.MemoReceiveHideSecond.Items.AddRange(New Object() {"1", "3", "5", "8", "10", "15", "30", "600", "3600"})
        Me.MemoReceiveHideSecond.Location = New System.Drawing.Point(144, 46)
        Me.MemoReceiveHideSecond.Name = "MemoReceiveHideSecond"
        Me.MemoReceiveHideSecond.Size = New System.Drawing.Size(50, 20)
        Me.MemoReceiveHideSecond.TabIndex = 30
        '
        'MemoReceiveTypeRadio2
        '
        Me.MemoReceiveTypeRadio2.AutoSize = True
        Me.MemoReceiveTypeRadio2.Location = New System.Drawing.Point(164, 21)
        Me.MemoReceiveTypeRadio2.Name = "MemoReceiveTypeRadio2"
        Me.MemoReceiveTypeRadio2.Size = New System.Drawing.Size(99, 16)
        Me.MemoReceiveTypeRadio2.TabIndex = 29
        Me.MemoReceiveTypeRadio2.Text = "바로 표시하기"
        Me.MemoReceiveTypeRadio2.UseVisualStyleBackColor = True
        '
        'MemoReceiveTypeRadio1
        '
        Me.MemoReceiveTypeRadio1.AutoSize = True
        Me.MemoReceiveTypeRadio1.Checked = True
        Me.MemoReceiveTypeRadio1.Location = New System.Drawing.Point(27, 21)
        Me.MemoReceiveTypeRadio1.Name = "MemoReceiveTypeRadio1"
        Me.MemoReceiveTypeRadio1.Size = New System.Drawing.Size(123, 16)
        Me.MemoReceiveTypeRadio1.TabIndex = 28
        Me.MemoReceiveTypeRadio1.TabStop = True
        Me.MemoReceiveTypeRadio1.Text = "알림창으로 알리기"
        Me.MemoReceiveTypeRadio1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Apply_Button3)
        Me.TabPage3.Controls.Add(Me.Cancel_Button3)
        Me.TabPage3.Controls.Add(Me.Ok_Button3)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.ForeColor = System.Drawing.Color.Black
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(408, 368)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "대화창"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Apply_Button3
        '
        Me.Apply_Button3.Enabled = False
        Me.Apply_Button3.ForeColor = System.Drawing.Color.Black
        Me.Apply_Button3.Location = New System.Drawing.Point(346, 337)
        Me.Apply_Button3.Name = "Apply_Button3"
        Me.Apply_Button3.Size = New System.Drawing.Size(54, 25)
        Me.Apply_Button3.TabIndex = 47
        Me.Apply_Button3.Text = "적용"
        Me.Apply_Button3.UseVisualStyleBackColor = True
        '
        'Cancel_Button3
        '
        Me.Cancel_Button3.ForeColor = System.Drawing.Color.Black
        Me.Cancel_Button3.Location = New System.Drawing.Point(287, 337)
        Me.Cancel_Button3.Name = "Cancel_Button3"
        Me.Cancel_Button3.Size = New System.Drawing.Size(54, 25)
        Me.Cancel_Button3.TabIndex = 46
        Me.Cancel_Button3.Text = "취소"
        Me.Cancel_Button3.UseVisualStyleBackColor = True
        '
        'Ok_Button3
        '
        Me.Ok_Button3.ForeColor = System.Drawing.Color.Black
        Me.Ok_Button3.Location = New System.Drawing.Point(228, 337)
        Me.Ok_Button3.Name = "Ok_Button3"
        Me.Ok_Button3.Size = New System.Drawing.Size(54, 25)
        Me.Ok_Button3.TabIndex = 45
        Me.Ok_Button3.Text = "확인"
        Me.Ok_Button3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.DialogEndProcessCombo)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(395, 52)
        Me.GroupBox8.TabIndex = 44
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = " 대화 내용 저장 "
        '
        'DialogEndProcessCombo
        '
        Me.DialogEndProcessCombo.BackColor = System.Drawing.Color.White
        Me.DialogEndProcessCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DialogEndProcessCombo.ForeColor = System.Drawing.Color.Black
        Me.DialogEndProcessCombo.FormattingEnabled = True
        Me.DialogEndProcessCombo.Items.AddRange(New Object() {"저장 여부 확인하기", "자동 저장", "저장 안함"})
        Me.DialogEndProcessCombo.Location = New System.Drawing.Point(27, 19)
        Me.DialogEndProcessCombo.Name = "DialogEndProcessCombo"
        Me.DialogEndProcessCombo.Size = New System.Drawing.Size(222, 20)
        Me.DialogEndProcessCombo.TabIndex = 43
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Apply_Button5)
        Me.TabPage5.Controls.Add(Me.Cancel_Button5)
        Me.TabPage5.Controls.Add(Me.Ok_Button5)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(408, 368)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "즐겨찾기"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Apply_Button5
        '
        Me.Apply_Button5.Enabled = False
        Me.Apply_Button5.ForeColor = System.Drawing.Color.Black
        Me.Apply_Button5.Location = New System.Drawing.Point(346, 337)
        Me.Apply_Button5.Name = "Apply_Button5"
        Me.Apply_Button5.Size = New System.Drawing.Size(54, 25)
        Me.Apply_Button5.TabIndex = 55
        Me.Apply_Button5.Text = "적용"
        Me.Apply_Button5.UseVisualStyleBackColor = True
        '
        'Cancel_Button5
        '
        Me.Cancel_Button5.ForeColor = System.Drawing.Color.Black
        Me.Cancel_Button5.Location = New System.Drawing.Point(287, 337)
        Me.Cancel_Button5.Name = "Cancel_Button5"
        Me.Cancel_Button5.Size = New System.Drawing.Size(54, 25)
        Me.Cancel_Button5.TabIndex = 54
        Me.Cancel_Button5.Text = "취소"
        Me.Cancel_Button5.UseVisualStyleBackColor = True
        '
        'Ok_Button5
        '
        Me.Ok_Button5.ForeColor = System.Drawing.Color.Black
        Me.Ok_Button5.Location = New System.Drawing.Point(228, 337)
        Me.Ok_Button5.Name = "Ok_Button5"
        Me.Ok_Button5.Size = New System.Drawing.Size(54, 25)
        Me.Ok_Button5.TabIndex = 53
        Me.Ok_Button5.Text = "확인"
        Me.Ok_Button5.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel4)
        Me.GroupBox12.Controls.Add(Me.Panel3)
        Me.GroupBox12.Controls.Add(Me.LinkListView)
        Me.GroupBox12.Controls.Add(Me.Button7)
        Me.GroupBox12.Controls.Add(Me.Button5)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.Label12)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(395, 321)
        Me.GroupBox12.TabIndex = 50
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = " 바로가기 "
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.LinkURLText)
        Me.Panel4.Location = New System.Drawing.Point(118, 47)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(267, 21)
        Me.Panel4.TabIndex = 56
        '
        'LinkURLText
        '
        Me.LinkURLText.BackColor = System.Drawing.Color.White
        Me.LinkURLText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LinkURLText.ForeColor = System.Drawing.Color.Black
        Me.LinkURLText.Location = New System.Drawing.Point(3, 5)
        Me.LinkURLText.MaxLength = 255
        Me.LinkURLText.Name = "LinkURLText"
        Me.LinkURLText.Size = New System.Drawing.Size(261, 14)
        Me.LinkURLText.TabIndex = 46
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.LinkText)
        Me.Panel3.Location = New System.Drawing.Point(118, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(140, 21)
        Me.Panel3.TabIndex = 55
        '
        'LinkText
        '
        Me.LinkText.BackColor = System.Drawing.Color.White
        Me.LinkText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LinkText.ForeColor = System.Drawing.Color.Black
        Me.LinkText.Location = New System.Drawing.Point(3, 5)
        Me.LinkText.MaxLength = 32
        Me.LinkText.Name = "LinkText"
        Me.LinkText.Size = New System.Drawing.Size(134, 14)
        Me.LinkText.TabIndex = 45
        '
        'LinkListView
        '
        Me.LinkListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.LinkListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkListView.BackColor = System.Drawing.Color.White
        Me.LinkListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18})
        Me.LinkListView.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkListView.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkListView.ForeColor = System.Drawing.Color.Black
        Me.LinkListView.FullRowSelect = True
        Me.LinkListView.GridLines = True
        Me.LinkListView.LabelWrap = False
        Me.LinkListView.Location = New System.Drawing.Point(10, 109)
        Me.LinkListView.MultiSelect = False
        Me.LinkListView.Name = "LinkListView"
        Me.LinkListView.Size = New System.Drawing.Size(375, 201)
        Me.LinkListView.TabIndex = 49
        Me.LinkListView.UseCompatibleStateImageBehavior = False
        Me.LinkListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "즐겨찾기 이름"
        Me.ColumnHeader17.Width = 120
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "즐겨찾기 주소"
        Me.ColumnHeader18.Width = 240
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(331, 76)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(54, 25)
        Me.Button7.TabIndex = 48
        Me.Button7.Text = "삭제"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(271, 76)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(54, 25)
        Me.Button5.TabIndex = 47
        Me.Button5.Text = "추가"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(27, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 12)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "즐겨찾기 주소"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(27, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 12)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "즐겨찾기 이름"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Apply_Button4)
        Me.TabPage4.Controls.Add(Me.Cancel_Button4)
        Me.TabPage4.Controls.Add(Me.Ok_Button4)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.GroupBox10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(408, 368)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "서버/비밀번호"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Panel7)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.Panel8)
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 94)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(395, 82)
        Me.GroupBox11.TabIndex = 51
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " 비밀번호 설정 "
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.TextBox_ChangePassword)
        Me.Panel7.Location = New System.Drawing.Point(133, 47)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(244, 21)
        Me.Panel7.TabIndex = 109
        '
        'TextBox_ChangePassword
        '
        Me.TextBox_ChangePassword.BackColor = System.Drawing.Color.White
        Me.TextBox_ChangePassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_ChangePassword.ForeColor = System.Drawing.Color.Black
        Me.TextBox_ChangePassword.Location = New System.Drawing.Point(3, 5)
        Me.TextBox_ChangePassword.MaxLength = 20
        Me.TextBox_ChangePassword.Name = "TextBox_ChangePassword"
        Me.TextBox_ChangePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_ChangePassword.Size = New System.Drawing.Size(238, 14)
        Me.TextBox_ChangePassword.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(27, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 12)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "변경할 비밀번호"
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.Controls.Add(Me.TextBox_PrevPassword)
        Me.Panel8.Location = New System.Drawing.Point(133, 21)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(244, 21)
        Me.Panel8.TabIndex = 108
        '
        'TextBox_PrevPassword
        '
        Me.TextBox_PrevPassword.BackColor = System.Drawing.Color.White
        Me.TextBox_PrevPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_PrevPassword.ForeColor = System.Drawing.Color.Black
        Me.TextBox_PrevPassword.Location = New System.Drawing.Point(3, 5)
        Me.TextBox_PrevPassword.MaxLength = 20
        Me.TextBox_PrevPassword.Name = "TextBox_PrevPassword"
        Me.TextBox_PrevPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_PrevPassword.Size = New System.Drawing.Size(238, 14)
        Me.TextBox_PrevPassword.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 12)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "현재 비밀번호"
        '
        'Apply_Button4
        '
        Me.Apply_Button4.Enabled = False
        Me.Apply_Button4.ForeColor = System.Drawing.Color.Black
        Me.Apply_Button4.Location = New System.Drawing.Point(346, 337)
        Me.Apply_Button4.Name = "Apply_Button4"
        Me.Apply_Button4.Size = New System.Drawing.Size(54, 25)
        Me.Apply_Button4.TabIndex = 112
        Me.Apply_Button4.Text = "적용"
        Me.Apply_Button4.UseVisualStyleBackColor = True
        '
        'Cancel_Button4
        '
        Me.Cancel_Button4.ForeColor = System.Drawing.Color.Black
        Me.Cancel_Button4.Location = New System.Drawing.Point(287, 337)
        Me.Cancel_Button4.Name = "Cancel_Button4"
        Me.Cancel_Button4.Size = New System.Drawing.Size(54, 25)
        Me.Cancel_Button4.TabIndex = 111
        Me.Cancel_Button4.Text = "취소"
        Me.Cancel_Button4.UseVisualStyleBackColor = True
        '
        'Ok_Button4
        '
        Me.Ok_Button4.ForeColor = System.Drawing.Color.Black
        Me.Ok_Button4.Location = New System.Drawing.Point(228, 337)
        Me.Ok_Button4.Name = "Ok_Button4"
        Me.Ok_Button4.Size = New System.Drawing.Size(54, 25)
        Me.Ok_Button4.TabIndex = 110
        Me.Ok_Button4.Text = "확인"
        Me.Ok_Button4.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Panel6)
        Me.GroupBox10.Controls.Add(Me.MessengerServerPortNoLabel)
        Me.GroupBox10.Controls.Add(Me.Panel5)
        Me.GroupBox10.Controls.Add(Me.MessengerServerIPLabel)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(395, 82)
        Me.GroupBox10.TabIndex = 14
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = " 메신저 서버 설정 "
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.MessengerServerPortNoText)
        Me.Panel6.Location = New System.Drawing.Point(133, 47)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(174, 21)
        Me.Panel6.TabIndex = 107
        '
        'MessengerServerPortNoText
        '
        Me.MessengerServerPortNoText.BackColor = System.Drawing.Color.White
        Me.MessengerServerPortNoText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MessengerServerPortNoText.ForeColor = System.Drawing.Color.Black
        Me.MessengerServerPortNoText.Location = New System.Drawing.Point(3, 5)
        Me.MessengerServerPortNoText.MaxLength = 5
        Me.MessengerServerPortNoText.Name = "MessengerServerPortNoText"
        Me.MessengerServerPortNoText.Size = New System.Drawing.Size(168, 14)
        Me.MessengerServerPortNoText.TabIndex = 28
        '
        'MessengerServerPortNoLabel
        '
        Me.MessengerServerPortNoLabel.AutoSize = True
        Me.MessengerServerPortNoLabel.Location = New System.Drawing.Point(27, 53)
        Me.MessengerServerPortNoLabel.Name = "MessengerServerPortNoLabel"
        Me.MessengerServerPortNoLabel.Size = New System.Drawing.Size(97, 12)
        Me.MessengerServerPortNoLabel.TabIndex = 31
        Me.MessengerServerPortNoLabel.Text = "메신저 서버 포트"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.MessengerServerIPText)
        Me.Panel5.Location = New System.Drawing.Point(133, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(244, 21)
        Me.Panel5.TabIndex = 106
        '
        'MessengerServerIPText
        '
        Me.MessengerServerIPText.BackColor = System.Drawing.Color.White
        Me.MessengerServerIPText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MessengerServerIPText.ForeColor = System.Drawing.Color.Black
        Me.MessengerServerIPText.Location = New System.Drawing.Point(3, 5)
        Me.MessengerServerIPText.MaxLength = 32
        Me.MessengerServerIPText.Name = "MessengerServerIPText"
        Me.MessengerServerIPText.Size = New System.Drawing.Size(238, 14)
        Me.MessengerServerIPText.TabIndex = 27
        '
        'MessengerServerIPLabel
        '
        Me.MessengerServerIPLabel.AutoSize = True
        Me.MessengerServerIPLabel.Location = New System.Drawing.Point(27, 27)
        Me.MessengerServerIPLabel.Name = "MessengerServerIPLabel"
        Me.MessengerServerIPLabel.Size = New System.Drawing.Size(97, 12)
        Me.MessengerServerIPLabel.TabIndex = 29
        Me.MessengerServerIPLabel.Text = "메신저 서버 주소"
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.ShowNewFolderButton = False
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.TabControl1)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(424, 477)
        Me.Panel_OutLine.TabIndex = 100
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Image = Global.Resource_Messenger.main_title_left
        Me.PictureBox_Icon.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Icon.TabIndex = 99
        Me.PictureBox_Icon.TabStop = False
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.White
        Me.Panel_Main.Controls.Add(Me.Label4)
        Me.Panel_Main.Controls.Add(Me.DownloaderLabel1)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(422, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(9, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(353, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "설정 후 [확인] 또는 [적용]을 누르시면, 변경사항을 저장합니다."
        '
        'DownloaderLabel1
        '
        Me.DownloaderLabel1.AutoSize = True
        Me.DownloaderLabel1.BackColor = System.Drawing.Color.Transparent
        Me.DownloaderLabel1.ForeColor = System.Drawing.Color.Black
        Me.DownloaderLabel1.Location = New System.Drawing.Point(9, 9)
        Me.DownloaderLabel1.Name = "DownloaderLabel1"
        Me.DownloaderLabel1.Size = New System.Drawing.Size(229, 12)
        Me.DownloaderLabel1.TabIndex = 1
        Me.DownloaderLabel1.Text = "메신저 사용에 필요한 항목을 설정합니다."
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(403, 5)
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
        Me.Label_Title.Location = New System.Drawing.Point(30, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(57, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "환경 설정"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(422, 26)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_Setting
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(424, 477)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Setting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "환경 설정"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTipViewType_UserHP As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipViewType_UserTel As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipViewType_UserName As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipViewType_UserID As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipViewType_UserPart As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UserViewTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DoubleClickProcessCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AutoLoginCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoStartCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MemoReceiveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FileReceivePath As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MemoReceiveTypeRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents MemoReceiveTypeRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents AlarmWindowHideFlagCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MemoReceiveHideSecond As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AlarmWindowHideSecond As System.Windows.Forms.ComboBox
    Friend WithEvents DialogAlarmCheck As System.Windows.Forms.CheckBox
    Friend WithEvents UserLoginAlarmCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents WaitFlagCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents AlarmWaveEffect As System.Windows.Forms.CheckBox
    Friend WithEvents WaitFlagMinute As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents DialogEndProcessCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Apply_Button1 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button1 As System.Windows.Forms.Button
    Friend WithEvents Ok_Button1 As System.Windows.Forms.Button
    Friend WithEvents Apply_Button2 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button2 As System.Windows.Forms.Button
    Friend WithEvents Ok_Button2 As System.Windows.Forms.Button
    Friend WithEvents Apply_Button3 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button3 As System.Windows.Forms.Button
    Friend WithEvents Ok_Button3 As System.Windows.Forms.Button
    Friend WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents MessengerServerPortNoLabel As System.Windows.Forms.Label
    Friend WithEvents MessengerServerPortNoText As System.Windows.Forms.TextBox
    Friend WithEvents MessengerServerIPLabel As System.Windows.Forms.Label
    Friend WithEvents MessengerServerIPText As System.Windows.Forms.TextBox
    Friend WithEvents Apply_Button4 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button4 As System.Windows.Forms.Button
    Friend WithEvents Ok_Button4 As System.Windows.Forms.Button
    Friend WithEvents AutoOrgnExpandAll As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LinkText As System.Windows.Forms.TextBox
    Friend WithEvents Apply_Button5 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button5 As System.Windows.Forms.Button
    Friend WithEvents Ok_Button5 As System.Windows.Forms.Button
    Friend WithEvents LinkURLText As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LinkListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DownloaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_ChangePassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_PrevPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DialogApproCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox

End Class
