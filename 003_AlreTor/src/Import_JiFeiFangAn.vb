Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports AlreTor.PublicBas

Public Class Import_JiFeiFangAn
    ''' <summary>
    ''' Holds all eight record arrays plus the scheme name from one loaded file. Every getter below
    ''' reads only from it, and InPutData replaces all of it at once.
    ''' </summary>
    Dim datalist As JiFeiFangAnData

    Sub New()
        ' Each array starts with one default element (upper bound 0), so UBound on any of them
        ' succeeds before a file is read.
        datalist.jiaoben_data = New JiaoBen(0) {}
        datalist.jifeifangan_data = New JiFeiFangAn(0) {}
        datalist.piaoshu_data = New PiaoShu(0) {}
        datalist.shizhong_data = New ShiZhong(0) {}
        datalist.xuzhong_data = New XuZhong(0) {}
        datalist.youhuifangan_data = New YouHuiFangAn(0) {}
        datalist.zhngliangduan_data = New ZhongLiangDuan(0) {}
        datalist.zidingyi_data = New ZiDingYi(0) {}
    End Sub

    Public Sub IntLoad()
        ' Gives each array the same single default row as the constructor. jifeifangan_Name is not
        ' assigned here, so GetJiFeiFangAnName keeps returning whatever was last loaded.
        datalist.jiaoben_data = New JiaoBen(0) {}
        datalist.jifeifangan_data = New JiFeiFangAn(0) {}
        datalist.piaoshu_data = New PiaoShu(0) {}
        datalist.shizhong_data = New ShiZhong(0) {}
        datalist.xuzhong_data = New XuZhong(0) {}
        datalist.youhuifangan_data = New YouHuiFangAn(0) {}
        datalist.zhngliangduan_data = New ZhongLiangDuan(0) {}
        datalist.zidingyi_data = New ZiDingYi(0) {}
    End Sub

    Public Function InPutData(ByVal filepath As String) As Boolean
        Try
            Using file As New FileStream(filepath, FileMode.Open, FileAccess.Read)
                ' The whole file is read in one call into a buffer whose upper bound is Length -
                ' 1. A length beyond Integer range makes CInt throw, and the method returns False.
                Dim fbyte(CInt(file.Length - 1)) As Byte
                file.Read(fbyte, 0, CInt(file.Length))
                file.Close()
                ' datalist is assigned only after Deserialize returns. An earlier failure, such as
                ' a missing file, denied access or unreadable content, leaves all previously
                ' loaded arrays in place.
                datalist = Deserialize(fbyte)
            End Using


            Return True
        Catch ex As Exception
            ' The exception is discarded, so callers see only False and cannot tell a missing file
            ' from bad content.
            Return False
        End Try
    End Function

    Public Function GetJiFeiFangAnName() As String
        Try
            GetJiFeiFangAnName = datalist.jifeifangan_Name
        Catch ex As Exception
            ' Any exception while reading the name becomes an empty string, so "" can mean either
            ' an empty name or a failed read.
            GetJiFeiFangAnName = ""
        End Try
    End Function

#Region " 根据序号获取数据 计费方案"
    Function GetZongTiaoShu_jifeifangan() As Long
        Try
            ' Like every GetZongTiaoShu_* below, this returns the highest index rather than a
            ' count. A file with 3 scheme rows gives 2, and callers iterate xuhao from 0 to this
            ' value inclusive. After construction or IntLoad it is 0, with a single default row.
            GetZongTiaoShu_jifeifangan = UBound(datalist.jifeifangan_data)
        Catch ex As Exception
            ' UBound throws when the array is Nothing. That case is mapped to 0, which looks the
            ' same as a table with one row.
            GetZongTiaoShu_jifeifangan = 0
        End Try
    End Function
    Function GetOneData_JiFeiFangAn(ByRef FangAnMingCheng As String, ByRef ShengFen As String,
                                    ByRef ShiXiao As String, ByRef JiFeiMoShi As String,
                                    ByRef JiFeiMingCheng As String, ByRef ZhongLiangQuJian As String,
                                    ByRef QuJianLianDai As String, ByRef YouHuiFangAn As String,
                                    ByRef FuJiaJiaoBen As String, ByVal xuhao As Long) As Boolean
        Try
            ' An xuhao outside 0..GetZongTiaoShu_jifeifangan() throws on this first read, before
            ' any ByRef argument is written. The caller's variables therefore stay unchanged when
            ' False is returned.
            FangAnMingCheng = datalist.jifeifangan_data(xuhao).FangAnMingCheng
            ShengFen = datalist.jifeifangan_data(xuhao).ShengFen
            ShiXiao = datalist.jifeifangan_data(xuhao).ShiXiao
            JiFeiMoShi = datalist.jifeifangan_data(xuhao).JiFeiMoShi
            JiFeiMingCheng = datalist.jifeifangan_data(xuhao).JiFeiMingCheng
            ZhongLiangQuJian = datalist.jifeifangan_data(xuhao).ZhongLiangQuJian
            QuJianLianDai = datalist.jifeifangan_data(xuhao).QuJianLianDai
            YouHuiFangAn = datalist.jifeifangan_data(xuhao).YouHuiFangAn
            FuJiaJiaoBen = datalist.jifeifangan_data(xuhao).FuJiaJiaoBen
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region " 根据序号获取数据 票数"
    Function GetZongTiaoShu_piaoshu() As Long
        Try
            ' Each table keeps its own length. An index that is valid for the scheme table can be
            ' out of range here, so loop limits must come from the matching counter.
            GetZongTiaoShu_piaoshu = UBound(datalist.piaoshu_data)
        Catch ex As Exception
            GetZongTiaoShu_piaoshu = 0
        End Try
    End Function
    Function GetOneData_PiaoShu(ByRef JiaGeBiaoMingCheng As String, ByRef ShengFen As String, _
                                ByRef JinE As Double, ByVal xuhao As Long) As Boolean
        ' Copies one piaoshu row into the three ByRef arguments. An out-of-range xuhao fails on
        ' this first line and returns False.
        Try
            JiaGeBiaoMingCheng = datalist.piaoshu_data(xuhao).JiaGeBiaoMingCheng
            ShengFen = datalist.piaoshu_data(xuhao).ShengFen
            JinE = datalist.piaoshu_data(xuhao).JinE
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region " 根据序号获取数据 实重"
    Function GetZongTiaoShu_shizhong() As Long
        Try
            ' Upper bound of shizhong_data, used as the inclusive loop limit for
            ' GetOneData_ShiZhong.
            GetZongTiaoShu_shizhong = UBound(datalist.shizhong_data)
        Catch ex As Exception
            GetZongTiaoShu_shizhong = 0
        End Try
    End Function
    Function GetOneData_ShiZhong(ByRef JiaGeBiaoMingCheng As String, ByRef ShengFen As String,
                                 ByRef DanJia As Double, ByRef FuJiaJinE As Double,
                                 ByRef ZuiDiShouFei As Double, ByVal xuhao As Long) As Boolean
        Try
            ' All five fields come from the same row index. A bad xuhao fails here, before any
            ' output is written.
            JiaGeBiaoMingCheng = datalist.shizhong_data(xuhao).JiaGeBiaoMingCheng
            ShengFen = datalist.shizhong_data(xuhao).ShengFen
            DanJia = datalist.shizhong_data(xuhao).DanJia
            FuJiaJinE = datalist.shizhong_data(xuhao).FuJiaJinE
            ZuiDiShouFei = datalist.shizhong_data(xuhao).ZuiDiShouFei
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region " 根据序号获取数据 续重"
    Function GetZongTiaoShu_xuzhong() As Long
        Try
            ' Upper bound of xuzhong_data. As elsewhere, 0 covers both an empty default table and
            ' a failed UBound.
            GetZongTiaoShu_xuzhong = UBound(datalist.xuzhong_data)
        Catch ex As Exception
            GetZongTiaoShu_xuzhong = 0
        End Try
    End Function
    Function GetOneData_XuZhong(ByRef JiaGeBiaoMingCheng As String, ByRef ShengFen As String, _
                                ByRef ShouZhongJinE As Double, ByRef XuZhongJinE As Double, _
                                ByRef ShouZhongZhongLiang As Double, ByRef XuZhongZhongLiang As Double, _
                                ByRef XiFenZhongLiang As Double, ByRef XiFenJinE As Double, _
                                ByVal xuhao As Long) As Boolean
        Try
            ' Copies all eight fields of one xuzhong row. The ByRef parameters are positional, so
            ' callers must pass variables in exactly the declared order, because several adjacent
            ' Double outputs would otherwise be silently swapped.
            JiaGeBiaoMingCheng = datalist.xuzhong_data(xuhao).JiaGeBiaoMingCheng
            ShengFen = datalist.xuzhong_data(xuhao).ShengFen
            ShouZhongJinE = datalist.xuzhong_data(xuhao).ShouZhongJinE
            XuZhongJinE = datalist.xuzhong_data(xuhao).XuZhongJinE
            ShouZhongZhongLiang = datalist.xuzhong_data(xuhao).ShouZhongZhongLiang
            XuZhongZhongLiang = datalist.xuzhong_data(xuhao).XuZhongZhongLiang
            XiFenZhongLiang = datalist.xuzhong_data(xuhao).XiFenZhongLiang
            XiFenJinE = datalist.xuzhong_data(xuhao).XiFenJinE
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region " 根据序号获取数据 自定义"
    Function GetZongTiaoShu_zidingyi() As Long
        Try
            ' Upper bound of zidingyi_data, the inclusive loop limit for GetOneData_ZiDingYi.
            GetZongTiaoShu_zidingyi = UBound(datalist.zidingyi_data)
        Catch ex As Exception
            GetZongTiaoShu_zidingyi = 0
        End Try
    End Function
    Function GetOneData_ZiDingYi(ByRef JiaGeBiaoMingCheng As String, ByRef ShengFen As String,
                                 ByRef ZhongLiangXiaoZhi As Double, ByRef ZhongLiangDaZhi As Double,
                                 ByRef JinE As Double, ByRef DiZengDian As String, _
                                 ByRef DiZengZhongLiang As Double, ByRef DiZengJinE As Double,
                                 ByRef FuJiaDanJia As Double, ByVal xuhao As Long) As Boolean
        Try
            ' Nine values are copied from one row. DiZengDian is returned as a String while its
            ' neighbouring outputs are Doubles, so argument order matters when calling.
            JiaGeBiaoMingCheng = datalist.zidingyi_data(xuhao).JiaGeBiaoMingCheng
            ShengFen = datalist.zidingyi_data(xuhao).ShengFen
            ZhongLiangXiaoZhi = datalist.zidingyi_data(xuhao).ZhongLiangXiaoZhi
            ZhongLiangDaZhi = datalist.zidingyi_data(xuhao).ZhongLiangDaZhi
            JinE = datalist.zidingyi_data(xuhao).JinE
            DiZengDian = datalist.zidingyi_data(xuhao).DiZengDian
            DiZengZhongLiang = datalist.zidingyi_data(xuhao).DiZengZhongLiang
            DiZengJinE = datalist.zidingyi_data(xuhao).DiZengJinE
            FuJiaDanJia = datalist.zidingyi_data(xuhao).FuJiaDanJia
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region


    ' YouHuiFangAn
#Region " 根据序号获取数据 优惠方案"
    Function GetZongTiaoShu_youhui() As Long
        Try
            ' Upper bound of youhuifangan_data. It is independent of the scheme table even though
            ' scheme rows carry a YouHuiFangAn string.
            GetZongTiaoShu_youhui = UBound(datalist.youhuifangan_data)
        Catch ex As Exception
            GetZongTiaoShu_youhui = 0
        End Try
    End Function
    Function GetOneData_YouHui(ByRef FangAnMingCheng As String,
                               ByRef ZhongLiangXiaoZhi As Double,
                                ByRef ZhongLiangDaZhi As Double,
                                 ByRef MuDeShengFen As String,
                                 ByRef YouHuiLeiXing As String,
                                 ByRef YouHuiShuZhi As Double,
                                 ByVal xuhao As Long) As Boolean
        Try
            ' Rows here carry MuDeShengFen instead of ShengFen. An out-of-range xuhao throws on
            ' this first read, and the method returns False.
            FangAnMingCheng = datalist.youhuifangan_data(xuhao).FangAnMingCheng
            ZhongLiangXiaoZhi = datalist.youhuifangan_data(xuhao).ZhongLiangXiaoZhi
            ZhongLiangDaZhi = datalist.youhuifangan_data(xuhao).ZhongLiangDaZhi
            MuDeShengFen = datalist.youhuifangan_data(xuhao).MuDeShengFen
            YouHuiLeiXing = datalist.youhuifangan_data(xuhao).YouHuiLeiXing
            YouHuiShuZhi = datalist.youhuifangan_data(xuhao).YouHuiShuZhi
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region " 根据序号获取数据 附加脚本"
    Function GetZongTiaoShu_jiaoben() As Long
        Try
            ' Upper bound of jiaoben_data, the inclusive loop limit for GetOneData_JiaoBen.
            GetZongTiaoShu_jiaoben = UBound(datalist.jiaoben_data)
        Catch ex As Exception
            GetZongTiaoShu_jiaoben = 0
        End Try
    End Function
    Function GetOneData_JiaoBen(ByRef JiaoBenMingCheng As String,
                                ByRef JiaoBenNeiRong As String,
                                 ByVal xuhao As Long) As Boolean
        Try
            ' Copies the name and content strings of one jiaoben row. Failure leaves both ByRef
            ' arguments untouched.
            JiaoBenMingCheng = datalist.jiaoben_data(xuhao).JiaoBenMingCheng
            JiaoBenNeiRong = datalist.jiaoben_data(xuhao).JiaoBenNeiRong
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region " 根据序号获取数据 重量区间"
    Function GetZongTiaoShu_zhongliangqujian() As Long
        Try
            ' Reads zhngliangduan_data, the field that holds this table, despite the method's
            ' different spelling. It returns the upper bound, not a count.
            GetZongTiaoShu_zhongliangqujian = UBound(datalist.zhngliangduan_data)
        Catch ex As Exception
            GetZongTiaoShu_zhongliangqujian = 0
        End Try
    End Function
    Function GetOneData_ZhongLiangQuJian(ByRef FangAnMingCheng As String,
                               ByRef ZhongLiangXiaoZhi As Double,
                                ByRef ZhongLiangDaZhi As Double,
                                 ByRef JiFeiMoShi As String,
                                 ByRef JiFeiMingCheng As String,
                                 ByVal xuhao As Long) As Boolean
        Try
            ' Copies one row's five fields. A bad xuhao throws here before any output is assigned
            ' and returns False.
            FangAnMingCheng = datalist.zhngliangduan_data(xuhao).FangAnMingCheng
            ZhongLiangXiaoZhi = datalist.zhngliangduan_data(xuhao).ZhongLiangXiaoZhi
            ZhongLiangDaZhi = datalist.zhngliangduan_data(xuhao).ZhongLiangDaZhi
            JiFeiMoShi = datalist.zhngliangduan_data(xuhao).JiFeiMoShi
            JiFeiMingCheng = datalist.zhngliangduan_data(xuhao).JiFeiMingCheng
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

End Class
