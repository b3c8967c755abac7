''' <summary>
''' Completes the partial login form; all its controls and layout come from InitializeComponent.
''' </summary>
Public Class test

    Private Sub test_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
