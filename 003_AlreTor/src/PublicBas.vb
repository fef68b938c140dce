Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' 文件结构与二进制序列化：省市县列表（ImportData/ExportData）与计费方案（Import_JiFeiFangAn/Export_JiJiaFangAn）
''' </summary>
Public Module PublicBas

    <Serializable()> Public Structure ShengShiXianJG
        Public quyu As String
        Public sheng As String
        Public shi As String
        Public xian As String
    End Structure

    <Serializable()> Public Structure ShenShiXianList
        Public data() As ShengShiXianJG
    End Structure

    <Serializable()> Public Structure JiFeiFangAn
        Public FangAnMingCheng As String
        Public ShengFen As String
        Public ShiXiao As String
        Public JiFeiMoShi As String
        Public JiFeiMingCheng As String
        Public ZhongLiangQuJian As String
        Public QuJianLianDai As String
        Public YouHuiFangAn As String
        Public FuJiaJiaoBen As String
    End Structure

    <Serializable()> Public Structure PiaoShu
        Public JiaGeBiaoMingCheng As String
        Public ShengFen As String
        Public JinE As Double
    End Structure

    <Serializable()> Public Structure ShiZhong
        Public JiaGeBiaoMingCheng As String
        Public ShengFen As String
        Public DanJia As Double
        Public FuJiaJinE As Double
        Public ZuiDiShouFei As Double
    End Structure

    <Serializable()> Public Structure XuZhong
        Public JiaGeBiaoMingCheng As String
        Public ShengFen As String
        Public ShouZhongJinE As Double
        Public XuZhongJinE As Double
        Public ShouZhongZhongLiang As Double
        Public XuZhongZhongLiang As Double
        Public XiFenZhongLiang As Double
        Public XiFenJinE As Double
    End Structure

    <Serializable()> Public Structure ZiDingYi
        Public JiaGeBiaoMingCheng As String
        Public ShengFen As String
        Public ZhongLiangXiaoZhi As Double
        Public ZhongLiangDaZhi As Double
        Public JinE As Double
        Public DiZengDian As String
        Public DiZengZhongLiang As Double
        Public DiZengJinE As Double
        Public FuJiaDanJia As Double
    End Structure

    <Serializable()> Public Structure YouHuiFangAn
        Public FangAnMingCheng As String
        Public ZhongLiangXiaoZhi As Double
        Public ZhongLiangDaZhi As Double
        Public MuDeShengFen As String
        Public YouHuiLeiXing As String
        Public YouHuiShuZhi As Double
    End Structure

    <Serializable()> Public Structure JiaoBen
        Public JiaoBenMingCheng As String
        Public JiaoBenNeiRong As String
    End Structure

    <Serializable()> Public Structure ZhongLiangDuan
        Public FangAnMingCheng As String
        Public ZhongLiangXiaoZhi As Double
        Public ZhongLiangDaZhi As Double
        Public JiFeiMoShi As String
        Public JiFeiMingCheng As String
    End Structure

    <Serializable()> Public Structure JiFeiFangAnData
        Public jifeifangan_Name As String
        Public jifeifangan_data() As JiFeiFangAn
        Public piaoshu_data() As PiaoShu
        Public shizhong_data() As ShiZhong
        Public xuzhong_data() As XuZhong
        Public zidingyi_data() As ZiDingYi
        Public youhuifangan_data() As YouHuiFangAn
        Public jiaoben_data() As JiaoBen
        Public zhngliangduan_data() As ZhongLiangDuan
    End Structure

    Public Sub Serialize(ByVal obj As Object, ByRef data() As Byte)
        Using stream As New MemoryStream()
            Dim formatter As New BinaryFormatter()
            formatter.Serialize(stream, obj)
            data = stream.ToArray()
        End Using
    End Sub

    Public Function Deserialize(ByVal data() As Byte) As Object
        Using stream As New MemoryStream(data)
            Dim formatter As New BinaryFormatter()
            Return formatter.Deserialize(stream)
        End Using
    End Function

End Module
