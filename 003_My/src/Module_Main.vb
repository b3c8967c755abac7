''' <summary>
''' 업데이트 프로그램이 쓰는 모듈입니다. 메신저가 넘긴 업데이트 주소와, 메신저의 Module_Main에 있는 것과
''' 같은 창 이동(ControlDrag)과 이미지 모양(GetRegion) 함수를 담습니다.
''' </summary>
Module Module_Main

    ''' <summary>
    ''' "Update:" 뒤의 다운로드 주소입니다. MyApplication_Startup이 채웁니다.
    ''' </summary>
    Public CommandLine As String = ""

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32" () As Integer

#Region "Control Move"


    ''' <summary>
    ''' Starts a window move as if the title bar had been pressed. Capture held by the clicked
    ''' control is released first so the system move loop can take the mouse. Then &amp;HA1
    ''' (WM_NCLBUTTONDOWN) is sent with hit-test 2 (HTCAPTION).
    ''' </summary>
    Public Sub ControlDrag(ByVal Handle As Integer)
        ReleaseCapture()
        SendMessage(Handle, &HA1, 2, 0)
    End Sub


#End Region


#Region "Get Region"

    ''' <summary>
    ''' Builds a region covering every pixel that differs from a key color: magenta (255,0,255), or
    ''' white when IsWhite is set. Each row is scanned left to right, and each run of non-key pixels
    ''' adds a one-pixel-high rectangle. Example: the 5-wide row [key, A, B, key, C] opens a run at
    ''' x=1 and closes it at x=3 with width 2. A second run opens at x=4 and is closed at the row's
    ''' end with width 5-4=1.
    ''' </summary>
    Public Function GetRegion(ByVal Image As Bitmap, Optional ByVal IsWhite As Boolean = False) As Region
        Dim ImageRegion As New Region
        Dim FillingRectangle As New Rectangle(0, 0, 0, 0)
        Dim MakingRectangle As Boolean = False
        Dim ColumnIndex As Integer = 0
        Dim RowIndex As Integer = 0
        Dim BaseColor As Color

        If Image Is Nothing Then
            Return Nothing
        End If

        If IsWhite = True Then
            BaseColor = Color.FromArgb(255, 255, 255)
        Else
            BaseColor = Color.FromArgb(255, 0, 255)
        End If

        ' A new Region starts out infinite. Emptying it first makes the result only the union of
        ' the runs found.
        ImageRegion.MakeEmpty()
        While RowIndex <> Image.Height
            ColumnIndex = 0
            While ColumnIndex <> Image.Width
                If MakingRectangle = False Then
                    ' Colors compare by full ARGB, so a pixel with key RGB but less than full
                    ' alpha counts as part of the shape.
                    If Image.GetPixel(ColumnIndex, RowIndex) <> BaseColor Then
                        MakingRectangle = True
                        FillingRectangle.X = ColumnIndex
                        FillingRectangle.Y = RowIndex
                        FillingRectangle.Height = 1
                    End If
                Else
                    If Image.GetPixel(ColumnIndex, RowIndex) = BaseColor Then
                        MakingRectangle = False
                        FillingRectangle.Width = ColumnIndex - FillingRectangle.X
                        ImageRegion.Union(FillingRectangle)
                    End If
                End If
                ColumnIndex += 1
            End While
            ' A run still open at the end of the row is closed at the image width, so shapes
            ' touching the right edge are kept.
            If MakingRectangle = True Then
                MakingRectangle = False
                FillingRectangle.Width = Image.Width - FillingRectangle.X
                ImageRegion.Union(FillingRectangle)
            End If
            RowIndex += 1
        End While

        Return ImageRegion
    End Function

#End Region

End Module
