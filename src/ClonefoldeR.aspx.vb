Imports System.Web.UI.WebControls
Imports Telerik.Web
Imports System.Web.UI
Imports Telerik.Web.UI
Imports Telerik.Web.UI.RadComboBox

Partial Class passwords_shared_clonefolder
    Inherits System.Web.UI.Page

End Class
