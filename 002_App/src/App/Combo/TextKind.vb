Namespace App.Combo
Enum TextKind
    vbString = 1
    vbInteger = 2
    vbMoney = 3
    vbIpAddress = 4
End Enum
End Namespace
