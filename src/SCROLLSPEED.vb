''' <summary>
''' Groups an integer pixel amount with a wait value stored as text.
''' </summary>
Friend Structure SCROLLSPEED
    Dim pixel As Integer
    Dim wait As String
End Structure
