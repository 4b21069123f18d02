<%@ Page Inherits="error_insufficientpermissions3" AutoEventWireup="false" %>
<%@ Register TagPrefix="telerik" Namespace="Telerik.Web.UI" Assembly="App" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Insufficient Permissions</title>
    <asp:Literal ID="litHead" runat="server" />
    <telerik:RadCodeBlock ID="RadCodeBlock1" runat="server" />
</head>
<body>
    <form id="form1" runat="server">
        <telerik:RadScriptManager ID="RadScriptManager1" runat="server" />
        <telerik:RadAjaxPanel ID="MainPanel" runat="server">
            <asp:Image ID="Image2" runat="server" />
            <telerik:RadCodeBlock ID="RadCodeBlock2" runat="server" />
            <div id="RequestListAccessDiv1" runat="server">
                <p>You do not have permission to this password list. You may request access to its passwords.</p>
                <asp:LinkButton ID="RequestAccessButton" runat="server" Text="Request Access" />
            </div>
            <div id="NoPasswordsDiv" runat="server" visible="false">
                <p>You do not have permission to this password list, and it holds no passwords.</p>
            </div>
            <div id="RequestListAccessDiv2" runat="server">
                <p>You do not have permission to this password list. Please contact your administrator for access.</p>
            </div>
        </telerik:RadAjaxPanel>
    </form>
</body>
</html>
