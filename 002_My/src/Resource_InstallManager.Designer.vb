Option Strict On
Option Explicit On

'''<summary>
'''  설치 관리자의 이미지와, 설치할 두 프로그램(메신저, 업데이트) 및 capicom.dll을 찾는 리소스 클래스입니다.
'''</summary>
<Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module Resource_InstallManager

    Private resourceMan As Global.System.Resources.ResourceManager

    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("Resource_InstallManager", GetType(Resource_InstallManager).Assembly)
            End If
            Return resourceMan
        End Get
    End Property

    Friend ReadOnly Property 최소화1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("최소화1"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 최소화2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("최소화2"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 최소화3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("최소화3"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 닫기1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("닫기1"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 닫기2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("닫기2"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 닫기3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("닫기3"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_설치시작1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_설치시작1"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_설치시작2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_설치시작2"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_설치시작3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_설치시작3"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_제거시작1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_제거시작1"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_제거시작2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_제거시작2"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_제거시작3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_제거시작3"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_로고() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_로고"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 메인화면_로고1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_로고1"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property 진행바() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("진행바"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Alvivio_Messenger() As Byte()
        Get
            Return CType(ResourceManager.GetObject("Alvivio_Messenger"), Byte())
        End Get
    End Property

    Friend ReadOnly Property Alvivio_Messenger_Update() As Byte()
        Get
            Return CType(ResourceManager.GetObject("Alvivio_Messenger_Update"), Byte())
        End Get
    End Property

    Friend ReadOnly Property capicom() As Byte()
        Get
            Return CType(ResourceManager.GetObject("capicom"), Byte())
        End Get
    End Property
End Module
