Namespace Colour_picker
''' <summary>
''' One named colour of the grid: its name, the brush and pen it is drawn with, and the colour.
''' </summary>
Public Structure ColourPanel
    Dim name As String
    Dim brush As SolidBrush
    Dim pen As Pen
    Dim colour As Color
End Structure
End Namespace
