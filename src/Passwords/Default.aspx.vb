''' <summary>
''' Renders every site in the data file as a nested HTML list, each holding its folders, each
''' folder's password lists and then its child folders. SiteList loads the DataSet once and passes
''' only folders with no parent. AppendFolders then recurses through the FolderFolder relation, so
''' each folder appears once, under its parent. Names are HTML-encoded.
''' </summary>
Public Class passwords_default
    Inherits System.Web.UI.Page

    ' Each site's folders, nested, with their password lists; each folder links to its clone screen
    Protected Function SiteList() As String
        Dim html As New StringBuilder("<ul>")
        For Each site As DataRow In PasswordData.Load().Tables("Site").Rows
            html.Append("<li>" & Server.HtmlEncode(site("SiteName")))
            AppendFolders(html, site.GetChildRows("SiteFolder").Where(Function(folder) folder.IsNull("ParentFolderID")))
            html.Append("</li>")
        Next
        Return html.Append("</ul>").ToString()
    End Function

    Private Sub AppendFolders(html As StringBuilder, folders As IEnumerable(Of DataRow))
        html.Append("<ul>")
        For Each folder In folders
            ' The inner <ul> for password lists is always written, even when empty, and child
            ' folders then get their own separate <ul>.
            html.AppendFormat("<li><a href=""/ClonefoldeR.aspx?FolderID={0}"">{1}</a><ul>", folder("FolderID"), Server.HtmlEncode(folder("Name")))
            For Each list In folder.GetChildRows("FolderPasswordList")
                html.Append("<li>" & Server.HtmlEncode(list("Name")) & "</li>")
            Next
            html.Append("</ul>")
            AppendFolders(html, folder.GetChildRows("FolderFolder"))
            html.Append("</li>")
        Next
        html.Append("</ul>")
    End Sub

End Class
