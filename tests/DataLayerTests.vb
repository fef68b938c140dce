Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports IniFileNative
Imports Localization3

<Collection("database")>
Public Class DataLayerTests

    <Fact>
    Public Sub SettingsFileIsReadAndDecryptedButTheHiddenConnectionStringDoesNotOpen()
        Dim path As String = Application2.AppState.IniFilePath
        Dim key As String = ResourceLookup.GetString(6972)
        Dim section As String = ResourceLookup.GetString(3828)
        Try
            For Each pair In {({3852, "localhost"}), ({3860, "testdb"}), ({3872, "testuser"}), ({3892, "3306"}), ({3912, "testpass"})}
                IniFile.WriteValue(path, section, ResourceLookup.GetString(CInt(pair(0))), Application2.AppState.der(CStr(pair(1)), key))
            Next
            Dim loader As New Configuration.SettingsLoader()
            Assert.True(loader.TryLoad())
            Assert.False(loader.IsReady())
            IniFile.WriteValue(path, section, ResourceLookup.GetString(3912), Application2.AppState.der("te{st", key))
            Assert.True(New Configuration.SettingsLoader().TryLoad())
        Finally
            IO.File.Delete(path)
        End Try
        Assert.False(New Configuration.SettingsLoader().TryLoad())
    End Sub

    <Fact>
    Public Sub PlainSqlRunsAgainstTablesTheTestCreates()
        Using connection As MySqlConnection = TestDatabase.Open()
            TestDatabase.Execute(connection, "DROP TABLE IF EXISTS salesguide")
            TestDatabase.Execute(connection, "CREATE TABLE salesguide (channelID VARCHAR(20), channelName VARCHAR(20), ancestorID VARCHAR(20))")
            TestDatabase.Execute(connection, "INSERT INTO salesguide VALUES ('A1','north','0'),('A2','south','A1')")
            Dim items() As String = Nothing
            Assert.True(DataAccess6.DatabaseGateway.FillStringColumn(items))
            Assert.Equal({"A1", "A2"}, items)

            TestDatabase.Execute(connection, "DROP TABLE IF EXISTS 提货预录")
            TestDatabase.Execute(connection, "CREATE TABLE 提货预录 (读单编号 VARCHAR(20))")
            TestDatabase.Execute(connection, "INSERT INTO 提货预录 VALUES ('A1')")
            Assert.True(DataAccess15.MySqlDataHelper.DeletePreEntry("A1"))
            Assert.False(DataAccess15.MySqlDataHelper.DeletePreEntry("A1"))

            TestDatabase.Execute(connection, "DROP TABLE IF EXISTS 用户参数")
            TestDatabase.Execute(connection, "CREATE TABLE 用户参数 (客户快递 VARCHAR(20), 客户工号 DATETIME, 读单编号 VARCHAR(20))")
            TestDatabase.Execute(connection, "INSERT INTO 用户参数 (读单编号) VALUES ('A1')")
            Dim tracker = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Timing.TimestampTracker)), Timing.TimestampTracker)
            tracker.EndTime = New DateTime(2026, 12, 17) : tracker.StatusText = "north" : tracker.FirstText = "A1"
            Assert.True(DataAccess15.MySqlDataHelper.SaveRecord(tracker))
            Using check As New MySqlCommand("SELECT 客户快递 FROM 用户参数", connection)
                Assert.Equal("north", check.ExecuteScalar())
            End Using

            ' The table name is quoted in MariaDB's own syntax: the update runs and changes no row.
            TestDatabase.Execute(connection, "DROP TABLE IF EXISTS kdrq")
            TestDatabase.Execute(connection, "CREATE TABLE kdrq (times VARCHAR(20), timee VARCHAR(20), regtime DATETIME)")
            Dim record As New Records5.TimestampedRecord()
            Assert.False(Data2.MySqlDataAccess.SaveRecord(record))
        End Using
    End Sub

    <Fact>
    Public Sub HiddenSqlReachesTheServerAndTakesTheCodesErrorPath()
        Using connection As MySqlConnection = TestDatabase.Open()
            Using picker As New DateTimePicker()
                Dim stats As Samples.SampleStats = ReaderQueries.RecordLoader.LoadRecord("A1", picker, picker)
                Assert.Equal(0, stats.Index)
                Assert.Equal(ConnectionState.Open, connection.State)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExcelReadStopsAtTheHiddenExtensionCheck()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "rows.xlsx")
        Dim workbook As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim sheet = workbook.CreateSheet("1")
        For r As Integer = 0 To 2
            sheet.CreateRow(r).CreateCell(0).SetCellValue("cell" & r)
        Next
        Using stream As New IO.FileStream(path, IO.FileMode.Create)
            workbook.Write(stream)
        End Using
        Dim loaded As Boolean = True
        Dim message As String = ""
        Assert.Null(DataExport2.ExportHelper.ReadExcelToTable(path, loaded, message))
        Assert.False(loaded)
        Assert.Equal(ResourceLookup.GetString(3496), message)
    End Sub

    <Fact>
    Public Sub ExportIsRefusedOnAnUnregisteredCopy()
        Dim shown As String = Nothing
        Using timer As New Timer() With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each form As Form In Application.OpenForms
                                           If TypeOf form Is App.Dialogs.DraggableForm Then
                                               shown = form.Text
                                               form.Close()
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            Using grid As New DataGridView()
                Assert.False(DataExport2.ExportHelper.ExportGridWithDialog(grid))
            End Using
        End Using
        Assert.Equal(ResourceLookup.GetString(3332), shown)
    End Sub

End Class
