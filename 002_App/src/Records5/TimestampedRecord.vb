' Holds a record's sequence, name, description and creation date, which defaults to today at
' midnight.
Namespace Records5
    Class TimestampedRecord
        Public Sequence As Long = 0
        Public CreatedAt As DateTime = Format(Now, "yyyy-MM-dd")
        Public Name As Object = ""
        Public Description As Object = ""
    End Class
End Namespace
