' Stand-in for "CAPICOM.Utilities", the Windows CAPICOM COM object (capicom.dll) that the
' messenger (001_WebReference, Form_Main.14.vb Picture_appro_Click) creates with CreateObject to
' Base64-encode the groupware login key. Under Mono, CreateObject("CAPICOM.Utilities") finds this
' class by its ProgId when Capicom.dll lies in the program's folder (the messenger's build copies
' it there). Only Base64Encode, the member the messenger calls, is here: it encodes the string's
' own bytes, UTF-16LE as in the BSTR CAPICOM receives.
Imports System.Runtime.InteropServices
Imports System.Text

<ComVisible(True), ProgId("CAPICOM.Utilities")>
Public Class Utilities

    Public Function Base64Encode(ByVal SrcString As String) As String
        Return Convert.ToBase64String(Encoding.Unicode.GetBytes(SrcString))
    End Function

End Class
