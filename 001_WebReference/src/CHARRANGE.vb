Option Explicit On

''' <summary>
''' Two Integer bounds, cpMin then cpMax. They are public because Dim in a Structure declares public
''' fields.
''' </summary>
Public Structure CHARRANGE
    Dim cpMin As Integer
    Dim cpMax As Integer
End Structure
