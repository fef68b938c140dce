' Exports the DataTable bound to a DataGridView to an NPOI HSSF workbook file chosen through a
' save dialog. It also reads the first sheet of an Excel workbook back into a DataTable and binds
' it to a grid. ExportGridWithDialog checks the permission and the grid data, asks for a file
' name, and then hands the table to WriteTableToWorkbook. WriteTableToWorkbook builds the workbook
' in memory and passes its bytes to SaveStreamToFile. LoadExcelIntoGrid calls ReadExcelToTable,
' which picks the XSSF or HSSF reader by file extension and reports success through a ByRef flag
' and error text through a ByRef string.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports App.Dialogs
Imports Localization3

Namespace DataExport2

    Class ExportHelper

        ''' <summary>
        ''' e must be a DataGridView whose DataSource is a DataTable, or the CType casts throw. o is
        ''' the suggested file name. [as] gets text only when the table is missing or empty. The
        ''' result is True only when WriteTableToWorkbook returns True.
        ''' </summary>
        Shared Function ExportGridWithDialog(e As Object, Optional o As String = "导出数据", Optional ByRef [as] As String = "导出失败!") As Boolean
            Dim permission As String
            Dim fileName As String
            Dim extension As String

            permission = ""
            Application2.AppState.GetState(permission)
            ' Export proceeds only when the permission string from GetState equals resource 3298;
            ' otherwise the message form is shown and False is returned without setting the error
            ' text.
            If permission <> CStr(ResourceLookup.GetString(3298)) Then
                Dim messageForm As New DraggableForm(CStr(ResourceLookup.GetString(3308)), CStr(ResourceLookup.GetString(3332)))
                messageForm.ShowDialog()
                ExportGridWithDialog = False
                Return ExportGridWithDialog
            End If

            Dim table As New DataTable()
            Dim myFileDialog As New SaveFileDialog()
            table = CType(CType(e, DataGridView).DataSource, DataTable)
            If table Is Nothing Then
                [as] = CStr(ResourceLookup.GetString(3340))
                ExportGridWithDialog = False
                Return ExportGridWithDialog
            End If

            ' An empty table gets the same message as a missing one, so callers cannot tell the
            ' two apart.
            If Not (table.Rows.Count > 0) Then
                [as] = CStr(ResourceLookup.GetString(3340))
                ExportGridWithDialog = False
                Return ExportGridWithDialog
            End If

            fileName = ""
            With myFileDialog
                .RestoreDirectory = True
                .AddExtension = True
                .DefaultExt = CStr(ResourceLookup.GetString(3362)) '默认扩展名
                .Filter = CStr(ResourceLookup.GetString(3372)) '文件过滤器
                .Title = CStr(ResourceLookup.GetString(3416))
                .FileName = o
                If .ShowDialog() = DialogResult.OK Then
                    fileName = .FileName
                End If
            End With

            ' Right takes the last four characters, so "report.xls" gives ".xls" and "report.xlsx"
            ' gives "xlsx". A name shorter than four characters is returned whole.
            extension = Right(fileName, 4)
            If extension = "" Then
                ExportGridWithDialog = False
                Return ExportGridWithDialog
            End If

            ' Both accepted endings go to the same HSSF writer. Any other ending returns False and
            ' leaves [as] unchanged.
            If extension = CStr(ResourceLookup.GetString(3430)) Or extension = CStr(ResourceLookup.GetString(3442)) Then
                ExportGridWithDialog = WriteTableToWorkbook(CType(CType(e, DataGridView).DataSource, DataTable), fileName)
            Else
                ExportGridWithDialog = False
            End If

            Return ExportGridWithDialog
        End Function

        ''' <summary>
        ''' e is the DataTable and o is the target path. Sheet row 0 holds the column names, and
        ''' table row i goes to sheet row i + 1. Only errors while filling cells return False.
        ''' Errors from writing the file reach the caller.
        ''' </summary>
        Shared Function WriteTableToWorkbook(e As Object, o As Object) As Boolean
            Dim workbook As New HSSFWorkbook
            Dim ms As MemoryStream
            Dim headerRow As HSSFRow
            Dim sheet As HSSFSheet
            Dim row As HSSFRow

            sheet = CType(workbook.CreateSheet(CStr(ResourceLookup.GetString(3454))), HSSFSheet)
            headerRow = CType(sheet.CreateRow(0), HSSFRow)
            For c As Integer = 0 To CType(e, DataTable).Columns.Count - 1
                headerRow.CreateCell(c).SetCellValue(CType(e, DataTable).Columns(c).ColumnName)
            Next

            ' 写数据
            Try
            ' Every value is written as text through ToString, so numbers and dates lose their
            ' type in the sheet. DBNull becomes an empty string.
            For i As Integer = 0 To CType(e, DataTable).Rows.Count - 1
                row = CType(sheet.CreateRow(i + 1), HSSFRow)
                For j As Integer = 0 To CType(e, DataTable).Columns.Count - 1
                    row.CreateCell(j).SetCellValue(CType(e, DataTable).Rows(i)(j).ToString())
                Next
            Next
            Catch ex As Exception
                workbook = Nothing
                Return False
            End Try

            ' The workbook is first serialized into memory and then copied to disk in one write.
            ms = New MemoryStream()
            workbook.Write(ms)
            SaveStreamToFile(ms, o)
            workbook = Nothing
            ms.Close()
            ms.Dispose()
            Return True
        End Function

        ''' <summary>
        ''' FileMode.Create replaces an existing file or makes a new one. ToArray copies the whole
        ''' buffer no matter where the stream position is. It returns True whenever it finishes, and
        ''' its result is ignored by WriteTableToWorkbook.
        ''' </summary>
        Shared Function SaveStreamToFile(e As Object, o As Object) As Boolean
            Dim output As FileStream
            Dim bytes() As Byte

            output = New FileStream(CStr(o), FileMode.Create, FileAccess.Write)
            bytes = CType(e, MemoryStream).ToArray()
            output.Write(bytes, 0, bytes.Length)
            output.Flush()
            output.Close()
            output.Dispose()
            bytes = Nothing
            Return True
        End Function

        ''' <summary>
        ''' e is the file path. o becomes True only when a table is returned. On every failure path
        ''' the result is Nothing, o is False and [as] holds a resource message. Path.GetExtension
        ''' keeps the leading dot, and the comparison is case-sensitive.
        ''' </summary>
        Shared Function ReadExcelToTable(e As Object, ByRef o As Boolean, Optional ByRef [as] As String = "导出失败!") As DataTable
            Dim extension As String
            Dim fileName As String

            o = False
            fileName = CStr(e)
            extension = Path.GetExtension(CStr(e))

            Try
                fileName = CStr(e)
                ' This branch reads with XSSF. The next branch uses HSSF for resource 3430, the
                ' same ending the exporter accepts.
                If extension = CStr(ResourceLookup.GetString(3466)) Then
                    Try
                        Dim templateWorkbook As XSSFWorkbook
                        ' The workbook is fully loaded inside the constructor, so the stream can
                        ' close before the sheet is read.
                        Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                            templateWorkbook = New XSSFWorkbook(fs)
                        End Using

                        Dim sheet1 As XSSFSheet = CType(templateWorkbook.GetSheetAt(0), XSSFSheet) '根据下标拿到一个sheet
                        Dim rows As IEnumerator = CType(sheet1.GetRowEnumerator(), IEnumerator)
                        Dim table As New DataTable()
                        ' Column names come from sheet row 0. An empty sheet, a missing header
                        ' cell, a non-text header or a duplicate name throws, and the catch below
                        ' turns that into message 3480.
                        For c As Integer = 0 To sheet1.GetRow(0).LastCellNum - 1
                            table.Columns.Add(sheet1.GetRow(0).GetCell(c).StringCellValue)
                        Next

                        ' The enumerator also yields the header row. It is added as data here and
                        ' removed after the loop.
                        While rows.MoveNext()
                            Dim row As XSSFRow = CType(rows.Current, XSSFRow)
                            Dim dataRow As DataRow = table.NewRow()
                            ' A row with more cells than there are header columns throws on the
                            ' DataRow index. That fails the whole read.
                            For columnCount As Integer = 0 To row.LastCellNum - 1
                                Dim cell As XSSFCell = CType(row.GetCell(columnCount), XSSFCell)
                                If cell Is Nothing Then
                                    dataRow(columnCount) = Nothing
                                Else
                                    ' Every column holds the cell's text form, so numeric cells
                                    ' come back as strings.
                                    dataRow(columnCount) = cell.ToString()
                                End If
                            Next
                            table.Rows.Add(dataRow) 'Datatable.row的增加
                        End While

                        ' This removes the header row that the enumerator added as the first data
                        ' row.
                        table.Rows.RemoveAt(0) 'Datatable.row的删除
                        o = True
                        Return table
                    Catch ex As Exception
                        o = False
                        [as] = CStr(ResourceLookup.GetString(3480))
                    End Try
                ElseIf extension = CStr(ResourceLookup.GetString(3430)) Then
                    Try
                        Dim templateWorkbook As HSSFWorkbook
                        Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                            templateWorkbook = New HSSFWorkbook(fs)
                        End Using

                        Dim sheet1 As HSSFSheet = CType(templateWorkbook.GetSheetAt(0), HSSFSheet) '根据下标拿到一个sheet
                        Dim rows As IEnumerator = CType(sheet1.GetRowEnumerator(), IEnumerator)
                        Dim table As New DataTable()
                        For c As Integer = 0 To sheet1.GetRow(0).LastCellNum - 1
                            table.Columns.Add(sheet1.GetRow(0).GetCell(c).StringCellValue)
                        Next

                        While rows.MoveNext()
                            Dim row As HSSFRow = CType(rows.Current, HSSFRow)
                            Dim dataRow As DataRow = table.NewRow()
                            For columnCount As Integer = 0 To row.LastCellNum - 1
                                Dim cell As HSSFCell = CType(row.GetCell(columnCount), HSSFCell)
                                If cell Is Nothing Then
                                    dataRow(columnCount) = Nothing
                                Else
                                    dataRow(columnCount) = cell.ToString()
                                End If
                            Next
                            table.Rows.Add(dataRow) 'Datatable.row的增加
                        End While

                        ' As in the XSSF branch, row 0 is the header copy and is dropped before
                        ' returning.
                        table.Rows.RemoveAt(0) 'Datatable.row的删除
                        o = True
                        Return table
                    Catch ex As Exception
                        o = False
                        [as] = CStr(ResourceLookup.GetString(3480))
                    End Try
                Else
                    ' Extensions other than the two recognized ones are rejected without opening
                    ' the file.
                    o = False
                    [as] = CStr(ResourceLookup.GetString(3496))
                End If
            Catch ex As Exception
                o = False
                [as] = CStr(ResourceLookup.GetString(3496))
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' e is the target DataGridView and o is the file path. The message text is passed as an
        ''' expression to a ByRef parameter, so any error text ReadExcelToTable writes is not seen
        ''' here. Callers get only the Boolean.
        ''' </summary>
        Shared Function LoadExcelIntoGrid(e As Object, o As Object) As Boolean
            Dim result As Boolean
            Dim loaded As Boolean
            Dim reloaded As Boolean

            Try
                Dim table As DataTable = ReadExcelToTable(o, loaded, CStr(ResourceLookup.GetString(3540)))
                ' On failure the grid keeps its previous DataSource.
                If loaded Then
                    CType(e, DataGridView).DataSource = table
                End If
                result = loaded
            Catch ex As Exception
                ' If binding throws, the file is read again and whatever comes back is bound, even
                ' Nothing, which clears the grid.
                CType(e, DataGridView).DataSource = ReadExcelToTable(o, reloaded, CStr(ResourceLookup.GetString(3540)))
                result = reloaded
            End Try

            ' e is passed ByVal, so this clears only the local reference. The grid itself is
            ' untouched.
            e = Nothing
            Return result
        End Function

    End Class

End Namespace
