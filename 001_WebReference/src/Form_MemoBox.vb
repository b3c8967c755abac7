<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_MemoBox
	Inherits System.Windows.Forms.Form

	'Windows Form 디자이너에 필요합니다.
	Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A MenuStrip shows only the items in its Items collection. Sub-items appear under the
    ''' DropDownItems of their parent item, so where an item sits in that tree, not its field name,
    ''' sets where it shows.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItem_쪽지 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_새쪽지보내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Line1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_받은쪽지회신 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_받은쪽지전달 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Line2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_선택쪽지삭제 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Line3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_닫기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_상대방프로필보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_항상위 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_도움말 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ImageList images are reached by index or by key, so reordering or inserting images shifts
    ''' every index-based reference, such as a TreeView node's ImageIndex.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Icon6 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

	''' <summary>
	''' Public fields with no initializer start at 0 and can be read or set by any code holding the
	''' form, before or after the form is shown.
	''' </summary>
	Public DisplayType As Integer
	Public MemoIndex As Integer
	''' <summary>
	''' Starts False explicitly and, being Private, can change only from inside this class.
	''' </summary>
	Private WindowFormState As Boolean = False

    ''' <summary>
    ''' Starts as Nothing, so code reading it must allow for that until a caller assigns a value.
    ''' </summary>
    Public strEmpSeqNo As String = Nothing

	''' <summary>
	''' The DesignerGenerated attribute expects the constructor to call InitializeComponent. Any
	''' extra setup belongs after that call, because the control fields stay Nothing until they are
	''' assigned.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Try/Finally makes MyBase.Dispose run even if disposing the components container
		' throws, so the base form's own cleanup always happens.
		Try
			' disposing is False when the call comes from the finalizer, where other managed
			' objects may already be finalized, so components is disposed only on an explicit
			' Dispose. The field is Nothing when nothing was ever assigned to it, hence the check.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Runs last, after this class's own cleanup, keeping the usual order of derived-class
			' disposal first and base-class disposal second.
			MyBase.Dispose(disposing)
		End Try
	End Sub

End Class
