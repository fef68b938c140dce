Namespace cd
Class ExportItem
    Public Id As Long
    Public Code As String
    Public Name As String
    Public Spec As String
    Public Sender As String
    Public Receiver As String
    Public Address As String
    Public Remark As String
    Public Weight As String
    Public Price As String
End Class
End Namespace
