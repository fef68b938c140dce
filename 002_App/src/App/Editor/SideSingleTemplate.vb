Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace SideSingleTemplate

    <Serializable()>
    Friend Structure TemplateItem
        Public StartPoint As Point
        Public EndPoint As Point
        Public Text As String
        Public Kind As String
        Public Content As String
        Public Font As Font
        Public IsActive As Boolean
        Public Location As Point
        Public Size As Size
        Public Image As Image
    End Structure

    <Serializable()>
    Friend Structure TemplateList
        Public Size As Size
        Public data() As TemplateItem
    End Structure

    Friend Class MDExportData

        Dim datalist As TemplateList

        Public Sub New()
            ReDim datalist.data(0)
        End Sub

        Public Sub IntLoad()
            ReDim datalist.data(0)
            datalist.Size = Size.Empty
        End Sub

        Public Sub AddSize(ByVal size As Size)
            datalist.Size = size
        End Sub

        Public Sub AddOneData(ByVal startPoint As Point, ByVal endPoint As Point, ByVal text As String, ByVal kind As String, ByVal content As String, ByVal font As Font, ByVal isActive As Boolean, ByVal location As Point, ByVal size As Size, ByVal image As Image)
            Dim i As Long = UBound(datalist.data)
            ReDim Preserve datalist.data(CInt(i + 1))
            datalist.data(i + 1) = New TemplateItem With {.StartPoint = startPoint, .EndPoint = endPoint, .Text = text, .Kind = kind, .Content = content, .Font = font, .IsActive = isActive, .Location = location, .Size = size, .Image = image}
        End Sub

        Public Function OutData(ByVal savepath As String) As Boolean
            Try
                Using file As FileStream = System.IO.File.Create(savepath)
                    Dim formatter As New BinaryFormatter()
                    formatter.Serialize(file, datalist)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

    Friend Class MDImportData

        Dim datalist As TemplateList

        Public Sub New()
            ReDim datalist.data(0)
        End Sub

        Public Sub IntLoad()
            ReDim datalist.data(0)
            datalist.Size = Size.Empty
        End Sub

        Public Function InPutData(ByVal filepath As String) As Boolean
            Try
                Using file As New FileStream(filepath, FileMode.Open, FileAccess.Read)
                    Dim formatter As New BinaryFormatter()
                    datalist = CType(formatter.Deserialize(file), TemplateList)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function GetSize() As Size
            Return datalist.Size
        End Function

        Public Function GetZongTiaoShu() As Long
            Return UBound(datalist.data)
        End Function

        Public Function GetOneData(ByRef startPoint As Point, ByRef endPoint As Point, ByRef text As String, ByRef kind As String, ByRef content As String, ByRef font As Font, ByRef isActive As Boolean, ByRef location As Point, ByRef size As Size, ByRef image As Image, ByVal xuhao As Long) As Boolean
            Try
                With datalist.data(CInt(xuhao))
                    startPoint = .StartPoint
                    endPoint = .EndPoint
                    text = .Text
                    kind = .Kind
                    content = .Content
                    font = .Font
                    isActive = .IsActive
                    location = .Location
                    size = .Size
                    image = .Image
                End With
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
