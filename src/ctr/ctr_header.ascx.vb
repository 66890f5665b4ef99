''' <summary>
''' Site header: the navigation to the site's pages.
''' </summary>
Public Class ctr_header
    Inherits System.Web.UI.UserControl

End Class
