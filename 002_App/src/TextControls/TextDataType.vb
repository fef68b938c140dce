Namespace TextControls
Enum TextDataType
    General = 1
    WholeNumber = 2
    DecimalNumber = 3
    IPAddress = 4
End Enum
End Namespace
