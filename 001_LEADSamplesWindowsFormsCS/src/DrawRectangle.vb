''' <summary>
''' Pairs a rectangle with its colour; assigning it copies both fields.
''' </summary>
Friend Structure DrawRectangle
    Public c As Color
    Public r As Rectangle
End Structure
