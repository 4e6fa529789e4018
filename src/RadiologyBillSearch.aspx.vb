Partial Class Radiology_RadiologyBillSearch
    Inherits System.Web.UI.Page

End Class
