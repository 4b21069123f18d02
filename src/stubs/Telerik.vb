' Stand-in for the Telerik UI for ASP.NET AJAX controls that the page's markup uses:
' plain containers that render their children.
Namespace Telerik.Web.UI
    Public Class RadCodeBlock
        Inherits System.Web.UI.Control
    End Class

    Public Class RadScriptManager
        Inherits System.Web.UI.Control
    End Class

    Public Class RadAjaxPanel
        Inherits System.Web.UI.WebControls.Panel
    End Class
End Namespace
