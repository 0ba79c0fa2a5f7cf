Partial Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
