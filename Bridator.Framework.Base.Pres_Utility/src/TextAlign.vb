''' <summary>
''' Three horizontal text alignments; Left is zero and therefore the default value.
''' </summary>
Public Enum TextAlign
    Left
    Center
    Right
End Enum
