Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports AlreTor.PublicBas

''' <summary>
''' 省市县导入解析
''' </summary>
''' <remarks></remarks>
Public Class ImportData

    ''' <summary>
    ''' Holds the deserialized records. Every getter reads from it, and only InPutData replaces it
    ''' as a whole.
    ''' </summary>
    Dim datalist As ShenShiXianList

    Sub New()
        ' Starts with a one-element array (upper bound 0), so UBound works before any file is
        ' loaded.
        datalist.data = New ShengShiXianJG(0) {}
    End Sub

    Public Sub IntLoad()
        ' Repeats the constructor's reset, dropping loaded records and leaving one default entry.
        datalist.data = New ShengShiXianJG(0) {}
    End Sub

    Public Function InPutData(ByVal filepath As String) As Boolean
        Try
            Using file As New FileStream(filepath, FileMode.Open, FileAccess.Read)
                ' The buffer spans the whole file. A file too long for CInt makes it throw, and
                ' the method returns False.
                Dim fbyte(CInt(file.Length - 1)) As Byte
                file.Read(fbyte, 0, CInt(file.Length))
                file.Close()
                ' The assignment happens only after Deserialize returns, so a failed import keeps
                ' the earlier records.
                datalist = Deserialize(fbyte)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function GetZongTiaoShu() As Long
        Try
            ' Returns the highest index, not a count: five records give 4. A Nothing array throws
            ' and also yields 0.
            GetZongTiaoShu = UBound(datalist.data)
        Catch ex As Exception
            GetZongTiaoShu = 0
        End Try
    End Function
    Function GetOneData(ByRef quyu As String, ByRef sheng As String, ByRef shi As String, ByRef xian As String, ByVal xuhao As Long) As Boolean
        ' An xuhao outside 0..GetZongTiaoShu() throws on the first read and returns False, leaving
        ' the ByRef arguments unchanged.
        Try
            quyu = datalist.data(xuhao).quyu
            sheng = datalist.data(xuhao).sheng
            shi = datalist.data(xuhao).shi
            xian = datalist.data(xuhao).xian
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
