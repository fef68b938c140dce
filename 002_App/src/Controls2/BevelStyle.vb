Namespace Controls2
Enum BevelStyle
    DropDown
End Enum
End Namespace
