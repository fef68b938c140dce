Imports System.Windows.Forms
Imports AlreTor
Imports SyntaxHighlighting

Public Class LibraryTests

    <Fact>
    Public Sub ColourCodeMarksKeywordsFunctionsAndComments()
        Using box As New RichTextBox()
            box.Text = "Dim x As Integer = CInt(y) ' note"
            Dim syntax As New CSyntax()
            syntax.HighLightRichEdit(box)
            Dim keyword As Color = Color.FromArgb(-16776961)
            Dim comment As Color = Color.FromArgb(-13726889)
            box.Select(0, 3)
            Assert.Equal(keyword.ToArgb(), box.SelectionColor.ToArgb())
            box.Select(box.Text.IndexOf("CInt"), 4)
            Assert.Equal(keyword.ToArgb(), box.SelectionColor.ToArgb())
            box.Select(box.Text.IndexOf("x "), 1)
            Assert.NotEqual(keyword.ToArgb(), box.SelectionColor.ToArgb())
            box.Select(box.Text.IndexOf("note"), 4)
            Assert.Equal(comment.ToArgb(), box.SelectionColor.ToArgb())

            box.Text = "y = remainder + 1"
            syntax.HighLightRichEdit(box)
            box.Select(box.Text.IndexOf("+"), 1)
            Assert.NotEqual(comment.ToArgb(), box.SelectionColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RegionListFileRoundTrips()
        Dim path As String = IO.Path.GetTempFileName()
        Dim writer As New ExportData()
        writer.AddOneData("华东", "浙江", "杭州", "西湖")
        writer.AddOneData("华北", "河北", "保定", "")
        Assert.True(writer.OutData(path))
        Dim reader As New ImportData()
        Assert.True(reader.InPutData(path))
        Assert.Equal(2L, reader.GetZongTiaoShu())
        Dim quyu As String = "", sheng As String = "", shi As String = "", xian As String = ""
        Assert.True(reader.GetOneData(quyu, sheng, shi, xian, 2))
        Assert.Equal({"华北", "河北", "保定", ""}, {quyu, sheng, shi, xian})
        Assert.False(reader.InPutData(path & ".missing"))
    End Sub

    <Fact>
    Public Sub BillingSchemeFileRoundTrips()
        Dim path As String = IO.Path.GetTempFileName()
        Dim writer As New Export_JiJiaFangAn()
        writer.AddOneFangAnName("方案一")
        writer.AddOneJiJiaFangAn("方案一", "浙江", "1", "续重", "表A", "0-1", "否", "优惠A", "脚本A")
        writer.AddOneJiJiaFangAn("方案一", "江苏", "2", "实重", "表B", "1-5", "是", "", "")
        writer.AddOnePiaoShu("表C", "浙江", 8.5)
        writer.AddOneShiZhong("表B", "江苏", 2, 1, 10)
        writer.AddOneXuZhong("表A", "浙江", 10, 5, 1, 1, 0.5, 2.5)
        writer.AddOneXuZhong("表A", "江苏", 12, 6, 1, 1, 0.5, 3)
        writer.AddOneZiDingYi("表D", "浙江", 0, 3, 9, "3", 1, 2, 0.1)
        writer.AddOneYouHuiFangAn("优惠A", 0, 10, "浙江", "折扣", 0.9)
        writer.AddOneJiaoBen("脚本A", "x = 1")
        writer.AddOneZhongLiangQuJian("方案一", 0, 1, "续重", "表A")
        Assert.True(writer.OutData(path))

        Dim reader As New Import_JiFeiFangAn()
        Assert.True(reader.InPutData(path))
        Assert.Equal("方案一", reader.GetJiFeiFangAnName())
        Assert.Equal(2L, reader.GetZongTiaoShu_jifeifangan())
        Assert.Equal(2L, reader.GetZongTiaoShu_xuzhong())
        Dim f(8) As String
        Assert.True(reader.GetOneData_JiFeiFangAn(f(0), f(1), f(2), f(3), f(4), f(5), f(6), f(7), f(8), 2))
        Assert.Equal({"方案一", "江苏", "2", "实重", "表B", "1-5", "是", "", ""}, f)
        Dim name As String = "", sheng As String = ""
        Dim d(5) As Double
        Assert.True(reader.GetOneData_XuZhong(name, sheng, d(0), d(1), d(2), d(3), d(4), d(5), 2))
        Assert.Equal({12.0, 6, 1, 1, 0.5, 3}, d)
        Dim youhui As String = "", mude As String = "", leixing As String = ""
        Dim small As Double, big As Double, value As Double
        Assert.True(reader.GetOneData_YouHui(youhui, small, big, mude, leixing, value, 1))
        Assert.Equal(0.9, value)
        Dim script As String = "", body As String = ""
        Assert.True(reader.GetOneData_JiaoBen(script, body, 1))
        Assert.Equal("x = 1", body)
    End Sub

End Class
