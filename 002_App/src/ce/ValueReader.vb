Namespace ce
Friend Class ValueReader
    Private Shared Function Fill(Of T)(ByVal table As DataTable, ByRef rows() As T, ByVal map As Func(Of DataRow, T)) As Boolean
        If table Is Nothing OrElse table.Rows.Count = 0 Then Return False
        ReDim rows(table.Rows.Count - 1)
        For i As Integer = 0 To table.Rows.Count - 1
            rows(i) = map(table.Rows(i))
        Next
        Return True
    End Function

    Public Shared Function ReadZhongLiangQuJian(ByRef rows() As App.State.SessionState, ByVal key As String) As Boolean
        Return Fill(MySqlAccess.MySqlDataHelper.GetDataTable(key), rows, Function(r) New App.State.SessionState With {.Position = CLng(r(0)), .Label = CStr(r(1)), .Ratio = CDbl(r(2)), .Scale = CDbl(r(3)), .Title = CStr(r(4)), .Source = CStr(r(5))})
    End Function

    Public Shared Function ReadPiaoShu(ByRef rows() As App.Defaults.DefaultValues, ByVal key As String) As Boolean
        Return Fill(DataAccess4.MySqlGateway.SelectTable(key), rows, Function(r) New App.Defaults.DefaultValues With {.Offset = CLng(r(0)), .Caption = CStr(r(1)), .Description = CStr(r(2)), .Scale = CDbl(r(3))})
    End Function

    Public Shared Function ReadShiZhong(ByRef rows() As Calibration.Calibrator, ByVal key As String) As Boolean
        Return Fill(App2.MainForm.ApplyLookupRule(key), rows, Function(r) New Calibration.Calibrator With {.Offset = CLng(r(0)), .Label = CStr(r(1)), .Title = CStr(r(2)), .Scale = CDbl(r(3)), .Ratio = CDbl(r(4)), .Weight = CDbl(r(5))})
    End Function

    Public Shared Function ReadXuZhong(ByRef rows() As Controls.InitState, ByVal key As String) As Boolean
        Return Fill(DataAccess5.DatabaseHelper.GetDataTable(key), rows, Function(r) New Controls.InitState With {.Count = CLng(r(0)), .Label = CStr(r(1)), .Title = CStr(r(2)), .Scale = CDbl(r(3)), .Ratio = CDbl(r(4)), .Speed = CDbl(r(5)), .Angle = CDbl(r(6)), .Delay = CDbl(r(7)), .Weight = CDbl(r(8))})
    End Function

    Public Shared Function ReadZiDingYi(ByRef rows() As cq.DetailInfo, ByVal key As String) As Boolean
        Return Fill(DataAccess7.DatabaseHelper.GetDataTable(key), rows, Function(r) New cq.DetailInfo With {.Id = CLng(r(0)), .Name = CStr(r(1)), .Category = CStr(r(2)), .MinValue = CDbl(r(3)), .MaxValue = CDbl(r(4)), .Rate = CDbl(r(5)), .Condition = CStr(r(6)), .BaseFee = CDbl(r(7)), .ExtraFee = CDbl(r(8)), .ExtraUnit = CDbl(r(9))})
    End Function

    Public Shared Function ReadYouHuiFangAn(ByRef rows() As Telemetry.SampleState, ByVal key As String) As Boolean
        Return Fill(DataAccess6.DatabaseGateway.GetDataTableByKey(key), rows, Function(r) New Telemetry.SampleState With {.Ticks = CLng(r(0)), .Label = CStr(r(1)), .Ratio = CDbl(r(2)), .Offset = CDbl(r(3)), .Title = CStr(r(4)), .Caption = CStr(r(5)), .Weight = CDbl(r(6))})
    End Function
End Class
End Namespace
