''' <summary>
''' Four arrow directions numbered clockwise from Left, 0 to 3.
''' </summary>
Public Enum ArrowDirectionMode
    Left = 0
    Up = 1
    Right = 2
    Down = 3
End Enum
