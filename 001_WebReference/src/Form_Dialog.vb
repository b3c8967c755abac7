Imports System.Threading
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose runs even if disposing the component container
        ' throws, so the base form still releases its own resources.
        Try
            ' disposing is False when the call comes from the finalizer, and then the managed
            ' container is left alone. The null check covers the case where the designer
            ' registered no component that needed a container.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposes whatever the designer registered in the container, all in one call,
                ' instead of disposing each control one by one here.
                components.Dispose()
            End If
        Finally
            ' Runs last on every path and passes the same flag, so the base Form decides for
            ' itself what to free in the finalizer case.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CenterPanel As System.Windows.Forms.Panel
    Friend WithEvents UserOther As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_글꼴 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel_쪽지쓰기 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_글꼴 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_파일 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_초대 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox_초대 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel_배경 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox_배경 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LinkLabel_대화상대 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_UserInfo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Encoding As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Encoding As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu_도움말 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_그룹웨어가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PopupMenu_대화내용복사 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_대화내용모두선택 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_대화내용모두지우기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MiniPopupMenu_붙여넣기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_모두선택 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_잘라내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents MainMenu_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_copy As System.Windows.Forms.ToolStripMenuItem

    '**************************************************************************************************************
    '**************************************************************************************************************
    '********************************************** 폼의 상수 및 변수 *********************************************
    '**************************************************************************************************************
    '**************************************************************************************************************

    Private Declare Function DllRegisterServer Lib "Capicom.dll" Alias "DllRegisterServer" () As Long

    ''' <summary>
    ''' These Public fields are set directly by other code, with no check on what is assigned.
    ''' </summary>
    Public DialogGuid As String                    '대화방의 고유값
    Public DestinationID As String
    ''' <summary>
    ''' In VB the number in the declaration is the upper index, not the length. If MaxDialogUser
    ''' were 10, the array would hold 11 slots, from index 0 to 10. The size is fixed from that
    ''' value when the form object is created, and every slot starts as Nothing.
    ''' </summary>
    Public DialogUserList(Module_Main.MaxDialogUser) As String
    ''' <summary>
    ''' Nothing in the declarations ties this count to the array. It starts at 0, and the array
    ''' keeps its full length whatever the count holds.
    ''' </summary>
    Public DialogUserCount As Integer

    ''' <summary>
    ''' Set to 0 explicitly, which is also the Integer default.
    ''' </summary>
    Public DialogType As Integer = 0               '대화방의 종류
    ''' <summary>
    ''' Held as a String, unlike LastNow, which is a Date, so any comparison between the two needs a
    ''' conversion first.
    ''' </summary>
    Public StartNow As String                       '대화 시작 중간에 편집 되니 다시 로컬에 저장
    Public LastNow As Date                          '대화방의 가장 최근날짜
    ''' <summary>
    ''' Starts as Nothing, not "". VB's = operator treats Nothing and "" as equal, but calling a
    ''' member such as .Length on it before assignment throws NullReferenceException.
    ''' </summary>
    Private LastUserID As String                    '마지막 대화자(날짜 표시를 위해서)

    ''' <summary>
    ''' Holds 0 until something assigns it.
    ''' </summary>
    Private CurrentType As Integer                  '현재 다른 대화자를 보고 있는지 본인을 보고 있는지 파악

    ''' <summary>
    ''' Initialized to "", so it can be appended to or measured without a null check, unlike
    ''' LastUserID.
    ''' </summary>
    Private DialogTitleData As String = ""           '이 창의 Title바

    ''' <summary>
    ''' Bound 100 gives 101 entries, with indexes 0 to 100. Index 101 throws
    ''' IndexOutOfRangeException, and the array never grows unless it is re-dimensioned with ReDim
    ''' Preserve.
    ''' </summary>
    Private FileSendInfoList(100) As Module_Main.FileSendInfoType '파일로 정보를 보낼때 사용될 대화방 정보에 파일 정보
    ''' <summary>
    ''' Has the same fixed bound of 100, so 101 entries.
    ''' </summary>
    Private FileGetInfoList(100) As Module_Main.FileGetInfoType  '파일로 정보를 받았을 때 사용될 대화방 정보에 파일 정보
    ''' <summary>
    ''' Also bound 100, so 101 entries, indexes 0 to 100.
    ''' </summary>
    Private FileOpenInfoList(100) As Module_Main.FileOpenInfoType

    ''' <summary>
    ''' Unlike the fixed arrays above, an ArrayList grows on each Add. It stores Object, so items
    ''' must be cast back with CType or DirectCast when read.
    ''' </summary>
    Private FileSendSocketList As New ArrayList
    ''' <summary>
    ''' Created by a field initializer, as is the list above, so both exist before the constructor
    ''' body runs.
    ''' </summary>
    Private FileGetSocketList As New ArrayList


    ''' <summary>
    ''' Stays 0 until assigned.
    ''' </summary>
    Private FileHandle As Integer

    ''' <summary>
    ''' Explicitly False, the same as the Boolean default.
    ''' </summary>
    Private WindowFormState As Boolean = False       '창상태가 비정상인지 확인하는 변수
    ''' <summary>
    ''' Starts at 0 until a message type is stored.
    ''' </summary>
    Private PrevMessageType As Integer

    ''' <summary>
    ''' Nothing until assigned, so the same null caution as LastUserID applies.
    ''' </summary>
    Private PrevMessageUserID As String

    ''' <summary>
    ''' Writing = Nothing is the same as the default for a String field. Both this field and the
    ''' next stay Nothing until outside code sets them.
    ''' </summary>
    Public strDialogEmpSeqNo As String = Nothing '사번
    Public strDialogUserName As String = Nothing '이름

    ''' <summary>
    ''' VB runs field initializers before the constructor body, so the arrays and socket lists
    ''' already exist when InitializeComponent starts. The controls can be used only after it
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
