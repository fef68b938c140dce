Imports IniFileNative
Imports Localization3

Namespace au
    ''' <summary>
    ''' The program's own key/value entries (at.DataItem: fbv the key, fbw the value), kept in the
    ''' general section of its settings file.
    ''' </summary>
    Friend NotInheritable Class StoreHelper
        Private Sub New()
        End Sub

        ''' <summary>The entry for key; its value is "" when there is none.</summary>
        Public Shared Function fce(ByVal key As String) As at.DataItem
            Dim item As New at.DataItem
            item.fbv = key
            item.fbw = IniFile.ReadValue(Application2.AppState.IniFilePath, ResourceLookup.GetString(3612), key, "")
            Return item
        End Function

        Public Shared Function fcd(ByVal key As String) As Boolean
            Return fce(key).fbw <> ""
        End Function

        ''' <summary>Adds an entry.</summary>
        Public Shared Sub fcf(ByVal item As at.DataItem)
            fcg(item)
        End Sub

        ''' <summary>Sets an entry's value, adding the entry when it is missing.</summary>
        Public Shared Sub fcg(ByVal item As at.DataItem)
            IniFile.WriteValue(Application2.AppState.IniFilePath, ResourceLookup.GetString(3612), item.fbv, item.fbw)
        End Sub
    End Class
End Namespace
