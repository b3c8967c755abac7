Imports System.Net.Sockets
Imports System.Drawing.Color
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PrivateTree As ExtensionTreeview
    Friend WithEvents CompanyTree As ExtensionTreeview
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents Label_MainCopyright As System.Windows.Forms.Label
    Friend WithEvents Label_GroupToggle As System.Windows.Forms.Label
    Friend WithEvents Picture_Memo As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Setting As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Picture_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_LoginCancel As System.Windows.Forms.PictureBox
    Friend WithEvents FavoriteTree As ExtensionTreeview
    Friend WithEvents Picture_Company As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Private As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Favorite As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents MainMenu_그룹웨어가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_그룹웨어가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_지난대화보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_지난대화보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApproLabel As System.Windows.Forms.Label
    Friend WithEvents Picture_appro As System.Windows.Forms.PictureBox
    Friend WithEvents palLogin As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents OfficeId As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents OFFICECODESaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents txtMyNicName As System.Windows.Forms.TextBox
    Friend WithEvents btnNicChange As System.Windows.Forms.Button

    ''' <summary>
    ''' A System.Threading.Mutex can be released only by the thread that acquired it. Keeping it in
    ''' a field keeps the object alive for as long as the form instance is reachable.
    ''' </summary>
    Private m_mtx As Mutex
    ''' <summary>
    ''' The New in this declaration runs as a field initializer, before the body of the constructor
    ''' and so before InitializeComponent. The socket therefore exists before any control does, and
    ''' WithEvents lets Handles Socket clauses receive its events.
    ''' </summary>
    Public WithEvents Socket As New Class_Socket
    ''' <summary>
    ''' Each delegate is bound once per form instance, and AddressOf requires the target method to
    ''' match the signature of SocketDataArrival or SocketError. Every later use reuses that same
    ''' delegate object.
    ''' </summary>
    Private SocketDataProcessDelegate As New SocketDataArrival(AddressOf SocketDataArrivalProcess)
    Private SocketErrorProcessDelegate As New SocketError(AddressOf SocketErrorProcess)
    ''' <summary>
    ''' DragTreeNode is Nothing until something assigns it, so code that reads it must allow for no
    ''' node.
    ''' </summary>
    Private DragTreeNode As TreeNode
    ''' <summary>
    ''' Both counters start at zero, the Integer default. Visual Basic checks integer overflow by
    ''' default, so an increment past Integer.MaxValue throws OverflowException rather than wrapping
    ''' around.
    ''' </summary>
    Private LoginCounter As Integer
    Private UserCounter As Integer
    ''' <summary>
    ''' WindowFormState starts as False. It is a plain field, so its value resets each time a new
    ''' Form_Main is constructed.
    ''' </summary>
    Private WindowFormState As Boolean = False
    ''' <summary>
    ''' These strings start as Nothing. In Visual Basic, the = operator treats Nothing and an empty
    ''' string as equal, but IsNot Nothing and String.IsNullOrEmpty tell them apart, so tests on
    ''' these fields must pick one meaning.
    ''' </summary>
    Private strOfficeID As String = Nothing
    Private strDialogEmpSeqNo As String = Nothing
    Private strDialogUserName As String = Nothing
    ''' <summary>
    ''' MyApproCount and ErrorCount are Public, so code outside the form can read and change them at
    ''' any time. Both begin at zero.
    ''' </summary>
    Public MyApproCount As Integer
    Public ErrorCount As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run before any control field is used. Field initializers such as
    ''' Socket and the two delegates have already run by the time it is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if components.Dispose throws, so the
        ' window handle and child controls are still released.
        Try
            ' The disposing flag is False when Dispose is called from the finalizer; in that case
            ' managed members must not be touched and only the base call runs. The components
            ' container is disposed only when disposing is True and the container is not Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose runs last. It releases the native window and disposes the
            ' controls in the Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
