''' <summary>
''' Collects region records (quyu, sheng, shi, xian) in a growing array and writes the whole list to
''' a file as the bytes Serialize produces. Call New or IntLoad to reset, AddOneData once per
''' record, then OutData to save.
''' </summary>
Public Class ExportData

    Dim datalist As ShenShiXianList
    Public Sub New()
        ReDim datalist.data(0)
    End Sub
    Public Sub IntLoad()
        ReDim datalist.data(0)
    End Sub
    Public Sub AddOneData(ByVal quyu As String, ByVal sheng As String,
                          ByVal shi As String,
                          ByVal xian As String)
        Dim i As Long
        ' Slot 0 is never filled. With UBound 0 the first record lands at index 1, so after three
        ' adds the array spans indexes 0 to 3.
        i = UBound(datalist.data)
        ReDim Preserve datalist.data(i + 1)
        datalist.data(i + 1).quyu = quyu
        datalist.data(i + 1).sheng = sheng
        datalist.data(i + 1).shi = shi
        datalist.data(i + 1).xian = xian
    End Sub
    Public Function OutData(ByVal savepath As String) As Boolean
        Dim tempf As IO.FileStream = Nothing
        Dim y() As Byte
        Try
            Serialize(datalist, y)
            tempf = IO.File.Create(savepath, y.Length - 1)
            tempf.Write(y, 0, y.Length)
            tempf.Close()
            Return True
        Catch ex As Exception
            ' On any failure the stream is closed if it was opened, and False is returned instead
            ' of throwing.
            If tempf IsNot Nothing Then
                Try
                    tempf.Close()
                Catch
                End Try
            End If
            Return False
        End Try
    End Function

End Class
