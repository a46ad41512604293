''' <summary>
''' Enumeration for specifying text alignment options
''' </summary>
Public Enum TextAlign
    ''' <summary>
    ''' Aligns the text on the left side of the frame
    ''' </summary>
    Left = 1
    ''' <summary>
    ''' Aligns the text on the right side of the frame
    ''' </summary>
    Right = 2
    ''' <summary>
    ''' Centers the text in the frame
    ''' </summary>
    Center = 3
    ''' <summary>
    ''' Adjusts the spacing of words so that each line has an even width
    ''' </summary>
    Justify = 4
End Enum
