''' <summary>
''' Site footer.
''' </summary>
Public Class ctr_footer
    Inherits System.Web.UI.UserControl

End Class
