''' <summary>
''' 计费方案导出：写出 Import_JiFeiFangAn 读取的文件。与 ExportData 一样，元素 0 留空，记录从 1 开始。
''' </summary>
Public Class Export_JiJiaFangAn

    Dim datalist As JiFeiFangAnData

    Public Sub New()
        IntLoad()
    End Sub

    Public Sub IntLoad()
        datalist.jifeifangan_Name = ""
        datalist.jiaoben_data = New JiaoBen(0) {}
        datalist.jifeifangan_data = New JiFeiFangAn(0) {}
        datalist.piaoshu_data = New PiaoShu(0) {}
        datalist.shizhong_data = New ShiZhong(0) {}
        datalist.xuzhong_data = New XuZhong(0) {}
        datalist.youhuifangan_data = New YouHuiFangAn(0) {}
        datalist.zhngliangduan_data = New ZhongLiangDuan(0) {}
        datalist.zidingyi_data = New ZiDingYi(0) {}
    End Sub

    Private Shared Sub AddOne(Of T)(ByRef list() As T, ByVal item As T)
        Dim i As Long = UBound(list)
        ReDim Preserve list(CInt(i + 1))
        list(CInt(i + 1)) = item
    End Sub

    Public Sub AddOneFangAnName(ByVal FangAnName As String)
        datalist.jifeifangan_Name = FangAnName
    End Sub

    Public Sub AddOneJiJiaFangAn(ByVal FangAnMingCheng As String, ByVal ShengFen As String,
                                 ByVal ShiXiao As String, ByVal JiFeiMoShi As String,
                                 ByVal JiFeiMingCheng As String, ByVal ZhongLiangQuJian As String,
                                 ByVal QuJianLianDai As String, ByVal YouHuiFangAn As String,
                                 ByVal FuJiaJiaoBen As String)
        Dim one As JiFeiFangAn
        one.FangAnMingCheng = FangAnMingCheng
        one.ShengFen = ShengFen
        one.ShiXiao = ShiXiao
        one.JiFeiMoShi = JiFeiMoShi
        one.JiFeiMingCheng = JiFeiMingCheng
        one.ZhongLiangQuJian = ZhongLiangQuJian
        one.QuJianLianDai = QuJianLianDai
        one.YouHuiFangAn = YouHuiFangAn
        one.FuJiaJiaoBen = FuJiaJiaoBen
        AddOne(datalist.jifeifangan_data, one)
    End Sub

    Public Sub AddOnePiaoShu(ByVal JiaGeBiaoMingCheng As String, ByVal ShengFen As String, ByVal JinE As Double)
        Dim one As PiaoShu
        one.JiaGeBiaoMingCheng = JiaGeBiaoMingCheng
        one.ShengFen = ShengFen
        one.JinE = JinE
        AddOne(datalist.piaoshu_data, one)
    End Sub

    Public Sub AddOneShiZhong(ByVal JiaGeBiaoMingCheng As String, ByVal ShengFen As String,
                              ByVal DanJia As Double, ByVal FuJiaJinE As Double, ByVal ZuiDiShouFei As Double)
        Dim one As ShiZhong
        one.JiaGeBiaoMingCheng = JiaGeBiaoMingCheng
        one.ShengFen = ShengFen
        one.DanJia = DanJia
        one.FuJiaJinE = FuJiaJinE
        one.ZuiDiShouFei = ZuiDiShouFei
        AddOne(datalist.shizhong_data, one)
    End Sub

    Public Sub AddOneXuZhong(ByVal JiaGeBiaoMingCheng As String, ByVal ShengFen As String,
                             ByVal ShouZhongJinE As Double, ByVal XuZhongJinE As Double,
                             ByVal ShouZhongZhongLiang As Double, ByVal XuZhongZhongLiang As Double,
                             ByVal XiFenZhongLiang As Double, ByVal XiFenJinE As Double)
        Dim one As XuZhong
        one.JiaGeBiaoMingCheng = JiaGeBiaoMingCheng
        one.ShengFen = ShengFen
        one.ShouZhongJinE = ShouZhongJinE
        one.XuZhongJinE = XuZhongJinE
        one.ShouZhongZhongLiang = ShouZhongZhongLiang
        one.XuZhongZhongLiang = XuZhongZhongLiang
        one.XiFenZhongLiang = XiFenZhongLiang
        one.XiFenJinE = XiFenJinE
        AddOne(datalist.xuzhong_data, one)
    End Sub

    Public Sub AddOneZiDingYi(ByVal JiaGeBiaoMingCheng As String, ByVal ShengFen As String,
                              ByVal ZhongLiangXiaoZhi As Double, ByVal ZhongLiangDaZhi As Double,
                              ByVal JinE As Double, ByVal DiZengDian As String,
                              ByVal DiZengZhongLiang As Double, ByVal DiZengJinE As Double,
                              ByVal FuJiaDanJia As Double)
        Dim one As ZiDingYi
        one.JiaGeBiaoMingCheng = JiaGeBiaoMingCheng
        one.ShengFen = ShengFen
        one.ZhongLiangXiaoZhi = ZhongLiangXiaoZhi
        one.ZhongLiangDaZhi = ZhongLiangDaZhi
        one.JinE = JinE
        one.DiZengDian = DiZengDian
        one.DiZengZhongLiang = DiZengZhongLiang
        one.DiZengJinE = DiZengJinE
        one.FuJiaDanJia = FuJiaDanJia
        AddOne(datalist.zidingyi_data, one)
    End Sub

    Public Sub AddOneYouHuiFangAn(ByVal FangAnMingCheng As String, ByVal ZhongLiangXiaoZhi As Double,
                                  ByVal ZhongLiangDaZhi As Double, ByVal MuDeShengFen As String,
                                  ByVal YouHuiLeiXing As String, ByVal YouHuiShuZhi As Double)
        Dim one As YouHuiFangAn
        one.FangAnMingCheng = FangAnMingCheng
        one.ZhongLiangXiaoZhi = ZhongLiangXiaoZhi
        one.ZhongLiangDaZhi = ZhongLiangDaZhi
        one.MuDeShengFen = MuDeShengFen
        one.YouHuiLeiXing = YouHuiLeiXing
        one.YouHuiShuZhi = YouHuiShuZhi
        AddOne(datalist.youhuifangan_data, one)
    End Sub

    Public Sub AddOneJiaoBen(ByVal JiaoBenMingCheng As String, ByVal JiaoBenNeiRong As String)
        Dim one As JiaoBen
        one.JiaoBenMingCheng = JiaoBenMingCheng
        one.JiaoBenNeiRong = JiaoBenNeiRong
        AddOne(datalist.jiaoben_data, one)
    End Sub

    Public Sub AddOneZhongLiangQuJian(ByVal FangAnMingCheng As String, ByVal ZhongLiangXiaoZhi As Double,
                                      ByVal ZhongLiangDaZhi As Double, ByVal JiFeiMoShi As String,
                                      ByVal JiFeiMingCheng As String)
        Dim one As ZhongLiangDuan
        one.FangAnMingCheng = FangAnMingCheng
        one.ZhongLiangXiaoZhi = ZhongLiangXiaoZhi
        one.ZhongLiangDaZhi = ZhongLiangDaZhi
        one.JiFeiMoShi = JiFeiMoShi
        one.JiFeiMingCheng = JiFeiMingCheng
        AddOne(datalist.zhngliangduan_data, one)
    End Sub

    Public Function OutData(ByVal savepath As String) As Boolean
        Dim y() As Byte = Nothing
        Try
            Serialize(datalist, y)
            IO.File.WriteAllBytes(savepath, y)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
