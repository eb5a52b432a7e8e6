''' <summary>
''' Pairs a rectangle with the color it is drawn in.
''' </summary>
Friend Structure DrawRectangle
    Public Color As Color
    Public Rectangle As Rectangle
End Structure
