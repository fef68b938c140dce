' Holds default numeric and text values, all reset to zero or empty by the constructor.
Namespace App.Defaults
Class DefaultValues
    Public Offset As Long
    ''' <summary>
    ''' Caption and Description have no declared type, so they hold Object values, here empty
    ''' strings.
    ''' </summary>
    Public Caption
    Public Description
    Public Scale As Double
    Sub New()

        Offset = 0
        Caption = ""
        Description = ""
        Scale = 0
    End Sub


End Class
End Namespace
