''' <summary>
''' 쪽지 도메인
''' </summary>
Public Class MessengerDomain

    ''' <summary>
    ''' id(idx)
    ''' </summary>
    Public Property id As String

    ''' <summary>
    ''' 사번
    ''' </summary>
    Public Property officeId As String

    ''' <summary>
    ''' 쪽지서버아이피
    ''' </summary>
    Public Property connetServerip As String

End Class
