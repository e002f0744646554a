Imports System.Web.UI.WebControls
Imports Telerik.Web
Imports System.Web.UI
Imports Telerik.Web.UI
Imports Telerik.Web.UI.RadComboBox

Partial Class passwords_shared_clonefolder
    Inherits System.Web.UI.Page

    Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        If IsPostBack Then Return
        Dim data = PasswordData.Load()
        Sites.DataSource = data.Tables("Site")
        Sites.DataTextField = "SiteName"
        Sites.DataValueField = "SiteID"
        Sites.DataBind()
        ' The source folder is found from the FolderID query string, and when no row matches, the
        ' form keeps only the bound site list.
        Dim folder = SourceFolder(data)
        If folder Is Nothing Then Return
        Sites.SelectedValue = folder("SiteID").ToString()
        FolderName.Text = folder("Name").ToString()
        FolderDescription.Text = folder("Description").ToString()
        OriginalFolderName.Text = FolderName.Text
        OriginalFolderDescription.Text = FolderDescription.Text
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click, SaveAddButton.Click
        If Not Page.IsValid Then Return
        Dim copy As DataRow
        ' Loading, cloning and saving all happen under one lock, so concurrent requests cannot
        ' read the same data, pick the same next key, or overwrite each other's saved rows.
        SyncLock PasswordData.FileLock
            Dim data = PasswordData.Load()
            ' A DBNull parent makes the copy a top-level folder in the chosen site, and its nested
            ' folders then take the new folder IDs as their parents.
            copy = CloneFolder(SourceFolder(data), DBNull.Value)
            copy("Name") = FolderName.Text
            copy("Description") = FolderDescription.Text
            PasswordData.Save(data)
        End SyncLock
        ' Save closes the dialog through FolderSaved with the new folder ID. Save-and-add reports
        ' the clone in the status label and resets the form for another clone.
        If sender Is SaveButton Then
            RunScript("FolderSaved(" & copy("FolderID") & ", true, " & PermissionsButton.SelectedValue & ");")
        Else
            StatusLabel.Text = "Status:&nbsp;Cloned the folder into " & Server.HtmlEncode(Sites.SelectedItem.Text) & " as " & Server.HtmlEncode(FolderName.Text)
            RunScript("ResetFolderDetails();")
        End If
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Cancel reports folder ID 0 and permission value 0.
        RunScript("FolderSaved(0, true, 0);")
    End Sub

    Private Sub RunScript(script As String)
        ' The fixed key "FolderClone" allows only one startup script of this type to be registered
        ' per response.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "FolderClone", script, True)
    End Sub

    Private Function SourceFolder(data As DataSet) As DataRow
        ' CInt throws when FolderID is missing or not numeric, and Find returns Nothing when no
        ' row has that key.
        Return data.Tables("Folder").Rows.Find(CInt(Request.QueryString("FolderID")))
    End Function

    ' Copies the folder with its nested folders, and its password lists when CloneOptionsButton asks for them, into the chosen site
    Private Function CloneFolder(source As DataRow, parentID As Object) As DataRow
        Dim copy = CloneRow(source, "ParentFolderID", parentID)
        copy("SiteID") = Sites.SelectedValue
        If CloneOptionsButton.SelectedValue = "1" Then
            For Each list In source.GetChildRows("FolderPasswordList")
                CloneRow(list, "FolderID", copy("FolderID"))
            Next
        End If
        ' Each folder's password lists are copied before recursing, depth first, into its
        ' subfolders, each under the new copy's ID.
        For Each child In source.GetChildRows("FolderFolder")
            CloneFolder(child, copy("FolderID"))
        Next
        Return copy
    End Function

    ' Copies a folder or password list under a new parent, with the permissions that PermissionsButton asks for
    Private Function CloneRow(source As DataRow, parentColumn As String, parentID As Object) As DataRow
        Dim table = source.Table, key = table.Columns(0).ColumnName
        Dim copy = table.NewRow()
        copy.ItemArray = source.ItemArray
        ' The new key is the highest value in the table's first column plus one. For example, 41
        ' gives 42, and the next clone then sees 42 and gets 43.
        copy(key) = CInt(table.Compute("MAX(" & key & ")", Nothing)) + 1
        copy(parentColumn) = parentID
        table.Rows.Add(copy)
        Dim permissions = table.DataSet.Tables("Permission")
        Select Case PermissionsButton.SelectedValue
            Case "1"
                ' The relation name is the table name followed by "Permission". Each permission
                ' row is copied with its key pointed at the new row.
                For Each permission In source.GetChildRows(table.TableName & "Permission")
                    Dim granted = permissions.NewRow()
                    granted.ItemArray = permission.ItemArray
                    granted(key) = copy(key)
                    permissions.Rows.Add(granted)
                Next
            ' Option "2" grants only the current user Full rights, and any other value copies no
            ' permissions.
            Case "2"
                Dim granted = permissions.NewRow()
                granted(key) = copy(key)
                granted("Account") = User.Identity.Name
                granted("Rights") = "Full"
                permissions.Rows.Add(granted)
        End Select
        Return copy
    End Function

End Class
