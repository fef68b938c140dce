' The pages that the cashier, Shell and console strips open here: their own files are not in the first commit,
' so each is a blank form.

Namespace SalesReports
Class SalesReportForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace

Namespace Reports3
Class ReportForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace

Namespace QueryReports
Class ReportForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace

Namespace Reports
Class ReportForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace

Namespace Billing
Class ReportForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace

Namespace Courier.Billing.Ui
Class BillingMainForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace
