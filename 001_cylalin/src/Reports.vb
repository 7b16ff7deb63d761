Imports CrystalDecisions.CrystalReports.Engine

' The typed reports of the Print screens; each shows the rows its screen gives it.
Public Class RptBackBuy
    Inherits ReportClass
End Class

''' <summary>
''' Like the other report classes here, it declares nothing of its own, so ReportClass's Data
''' returns the last table passed to SetDataSource, or Nothing before any.
''' </summary>
Public Class RptBackSale
    Inherits ReportClass
End Class

Public Class RptBuy
    Inherits ReportClass
End Class

Public Class RptBuyOrder
    Inherits ReportClass
End Class

Public Class RptBuySort
    Inherits ReportClass
End Class

Public Class RptEmployee
    Inherits ReportClass
End Class

Public Class RptGuest
    Inherits ReportClass
End Class

Public Class RptInWa
    Inherits ReportClass
End Class

Public Class RptMaterial
    Inherits ReportClass
End Class

Public Class RptMember
    Inherits ReportClass
End Class

''' <summary>
''' The columns it shows come only from the table it is handed, because the class fixes none itself.
''' </summary>
Public Class RptMoneyCount
    Inherits ReportClass
End Class

Public Class RptProvider
    Inherits ReportClass
End Class

Public Class RptSale
    Inherits ReportClass
End Class

Public Class RptSaleOrder
    Inherits ReportClass
End Class
