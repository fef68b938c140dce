Namespace dp
Class SessionContext
    Public 当前id As Long
    Public 出账单号 As String
    Public 出库单号 As String
    Public 出账方 As String
    Public 入账方 As String
    Public 电子邮箱 As String
    Public 联系电话 As String
    Public 手机号码 As String
    Public 转贷银行 As String
    Public 银行账户 As String
    Public 代收货款 As String
    Public 快递运费 As Double
    Public 缺件运费 As Double
    Public 保价费 As Double
    Public 其他费用 As Double
    Public 应收款 As Double
    Public 现金抵扣 As Double
    Public 实收款 As Double
    Public 欠款金额 As Double
    Public 预付运费 As Double
    Public 收入类别 As Double
End Class
End Namespace
