' Public fields only, with no methods; callers set and read them directly.
Namespace Layout
Class LayoutState
    ''' <summary>
    ''' Declared without a type, so these three fields hold Object.
    ''' </summary>
    Public FirstValue
    Public SecondValue
    Public ThirdValue
    Public Dimensions As Size
    Public Origin As Point
    Public Anchor As Point
    Public Serial As Long
    Public Ratio As Double
    Public Scale As Double
End Class
End Namespace
