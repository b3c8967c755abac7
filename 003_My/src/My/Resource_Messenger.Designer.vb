Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  업데이트 창의 제목 표시줄 이미지를 찾는 리소스 클래스입니다.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resource_Messenger

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resource_Messenger", GetType(Resource_Messenger).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property main_title_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("main_title_left"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 타이틀아이콘() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("타이틀아이콘"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
