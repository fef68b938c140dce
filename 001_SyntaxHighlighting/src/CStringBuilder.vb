''' <summary>
''' Collects string pieces in a growing array and joins them with no separator only when toString1
''' is read, giving an empty result until something is appended.
''' </summary>
Public Class CStringBuilder
    Private mvarStringArray() As String
    Private mvarArrayItems As Long

    Public Sub Append(newStr As String)
    ReDim Preserve mvarStringArray(0 To mvarArrayItems)
    mvarStringArray(mvarArrayItems) = newStr
    mvarArrayItems = mvarArrayItems + 1
    End Sub

    Public Property toString1() As String
        Get
            If mvarArrayItems > 0 Then toString1 = Join(mvarStringArray, "")
        End Get
        Set(ByVal vNewValue As String)
        End Set
    End Property

    Public Sub Reset()
    ' Resetting the count makes toString1 return empty again.
    mvarArrayItems = 0
    Erase mvarStringArray
    End Sub

    Public Sub New()
    If mvarArrayItems > 0 Then Reset()
    End Sub

End Class
