''' <summary>
''' Names the three kinds of content the program sorts its items into.
''' </summary>
Public Enum Category
    Effects
    SimObjects
    Texture
End Enum
