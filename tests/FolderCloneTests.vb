' Uses the pages through the running server as a browser does, then reads the data file.
Public Class FolderCloneTests
    Implements IClassFixture(Of ServerFixture)

    ''' <summary>
    ''' Every PostBack works on folder 1, which the tests below expect to be Servers in Head Office,
    ''' holding the list Web Servers and the nested folder Databases.
    ''' </summary>
    Private Const Url = "ClonefoldeR.aspx?FolderID=1"
    Private ReadOnly Server As ServerFixture

    Public Sub New(server As ServerFixture)
        Me.Server = server
    End Sub

    Private Function Open(address As String) As String
        ' Blocks on the task with .Result, so a failed or non-success request surfaces as an
        ' AggregateException and fails the test.
        Return Server.Client.GetStringAsync(address).Result
    End Function

    ' What a browser posts for the form: its inputs, checked radio buttons only, and each list's selected option
    Private Shared Function FormFields(page As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(page, "<input [^>]*>")
            ' Radio buttons in a group share one name, so skipping the unchecked ones leaves the
            ' group's checked value as its only entry.
            If input.Value.Contains("type=""radio""") AndAlso Not input.Value.Contains("checked") Then Continue For
            ' An input with no value attribute gets an empty string from the failed match, and a
            ' later input with the same name overwrites an earlier one.
            fields(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For Each list As Match In Regex.Matches(page, "<select name=""([^""]*)""[\s\S]*?</select>")
            ' The pattern needs selected="selected" written just before value, and a list with no
            ' selected option posts an empty string.
            fields(list.Groups(1).Value) = Regex.Match(list.Value, "selected=""selected"" value=""([^""]*)""").Groups(1).Value
        Next
        Return fields
    End Function

    ' Opens folder 1's clone screen, changes the fields named in pairs, and posts the form back with the button as event target
    Private Function PostBack(button As String, ParamArray changes() As String) As String
        ' A fresh GET each time supplies the current hidden fields, and __EVENTTARGET tells
        ' ASP.NET which control raised the postback.
        Dim fields = FormFields(Open(Url))
        fields("__EVENTTARGET") = button
        ' Changes come in name/value pairs, so ("FolderName", "X") sets fields("FolderName") to
        ' "X", and an odd count throws on changes(i + 1).
        For i = 0 To changes.Length - 1 Step 2
            fields(changes(i)) = changes(i + 1)
        Next
        Return Server.Client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Function Data() As DataSet
        Dim result As New DataSet()
        ' Reads the file on every call, so it sees whatever the server saved during the last post.
        result.ReadXml(Server.DataFile)
        Return result
    End Function

    Private Shared Function FolderNamed(data As DataSet, name As String) As DataRow
        ' Single throws on zero or several matches, so each test clones under its own name,
        ' because clones from earlier tests stay in the file until the fixture is disposed.
        Return data.Tables("Folder").Select().Single(Function(folder) folder("Name").Equals(name))
    End Function

    Private Shared Function Permissions(item As DataRow) As String()
        ' The relation name comes from the row's table, so a Folder row uses FolderPermission, and
        ' each grant reads like "admin:Full".
        Return item.GetChildRows(item.Table.TableName & "Permission").Select(Function(permission) $"{permission("Account")}:{permission("Rights")}").ToArray()
    End Function

    <Fact>
    Public Sub Start_serves_the_form()
        Dim page = Open("ClonefoldeR.aspx")
        Assert.Contains("id=""FolderName""", page)
        Assert.Contains("id=""SaveButton""", page)
    End Sub

    <Fact>
    Public Sub Open_shows_the_folder_in_its_site()
        Dim page = Open(Url)
        Assert.Contains(">Branch Office</option>", page)
        Dim fields = FormFields(page)
        ' The hidden Original fields echo the loaded name and description, and option 1 is the
        ' checked default of both radio groups.
        Assert.Equal({"1", "Servers", "Server accounts", "Servers", "Server accounts", "1", "1"},
                     {fields("Sites"), fields("FolderName"), fields("FolderDescription"), fields("OriginalFolderName"), fields("OriginalFolderDescription"), fields("CloneOptionsButton"), fields("PermissionsButton")})
    End Sub

    <Fact>
    Public Sub Save_clones_everything_with_its_permissions_and_opens_the_passwords_page()
        ' Site 2 moves the clone to the other site, option 1 clones everything, and permissions
        ' option 1 copies the original grants.
        Dim page = PostBack("SaveButton", "Sites", "2", "FolderName", "Servers copy", "FolderDescription", "Copied", "CloneOptionsButton", "1", "PermissionsButton", "1")
        Assert.Matches("FolderSaved\(\d+, true, 1\);", page)
        Dim copy = FolderNamed(Data(), "Servers copy")
        ' An empty ParentFolderID makes the copy a top-level folder, and its nested copy also
        ' takes SiteID 2.
        Assert.Equal({"2", "Copied", ""}, {copy("SiteID").ToString(), copy("Description").ToString(), copy("ParentFolderID").ToString()})
        Assert.Equal({"admin:Full"}, Permissions(copy))
        Dim list = copy.GetChildRows("FolderPasswordList").Single()
        Assert.Equal("Web Servers", list("Name").ToString())
        Assert.Equal({"webteam:View"}, Permissions(list))
        Dim nested = copy.GetChildRows("FolderFolder").Single()
        Assert.Equal({"Databases", "2"}, {nested("Name").ToString(), nested("SiteID").ToString()})
        Assert.Equal({"dba:Modify"}, Permissions(nested))
        Assert.Equal({"dba:Full"}, Permissions(nested.GetChildRows("FolderPasswordList").Single()))
    End Sub

    <Fact>
    Public Sub Save_and_clone_again_copies_just_the_nested_folders_for_my_account_and_stays()
        ' Sites is left at 1, hence Head Office, and the granted account is the one the sign-in
        ' module puts on each request.
        Dim page = PostBack("SaveAddButton", "FolderName", "Servers again", "CloneOptionsButton", "2", "PermissionsButton", "2")
        Assert.Contains("ResetFolderDetails();", page)
        Assert.Contains("Cloned the folder into Head Office as Servers again", page)
        Dim copy = FolderNamed(Data(), "Servers again")
        Dim nested = copy.GetChildRows("FolderFolder").Single()
        Assert.Empty(copy.GetChildRows("FolderPasswordList"))
        Assert.Empty(nested.GetChildRows("FolderPasswordList"))
        Assert.Equal({Environment.UserName & ":Full"}, Permissions(copy))
        Assert.Equal({Environment.UserName & ":Full"}, Permissions(nested))
    End Sub

    <Fact>
    Public Sub Save_with_no_permissions_grants_none()
        Dim before = Data().Tables("Permission").Rows.Count
        PostBack("SaveButton", "FolderName", "Servers bare", "PermissionsButton", "3")
        Dim after = Data()
        ' With the default clone option, the one password list is still copied while no Permission
        ' rows are added.
        Assert.Single(FolderNamed(after, "Servers bare").GetChildRows("FolderPasswordList"))
        Assert.Equal(before, after.Tables("Permission").Rows.Count)
    End Sub

    <Fact>
    Public Sub Cancel_goes_back_and_clones_nothing()
        Dim before = Data().Tables("Folder").Rows.Count
        Assert.Contains("FolderSaved(0, true, 0);", PostBack("CancelButton", "FolderName", "Servers cancelled"))
        Assert.Equal(before, Data().Tables("Folder").Rows.Count)
    End Sub

    <Fact>
    Public Sub An_empty_folder_name_is_refused_and_clones_nothing()
        Dim before = Data().Tables("Folder").Rows.Count
        Dim page = PostBack("SaveButton", "FolderName", "")
        Assert.Contains("RequiredFieldValidator1.errormessage = ""Folder is a required field""", page)
        ' Matches only FolderSaved( followed by a digit, so no saved-folder script was emitted at
        ' all.
        Assert.DoesNotMatch("FolderSaved\(\d", page)
        Assert.Equal(before, Data().Tables("Folder").Rows.Count)
    End Sub

    <Fact>
    Public Sub Passwords_page_lists_each_sites_folders_nested_with_links()
        Assert.Contains("<li>Head Office<ul><li><a href=""/ClonefoldeR.aspx?FolderID=1"">Servers</a><ul><li>Web Servers</li></ul>" &
                        "<ul><li><a href=""/ClonefoldeR.aspx?FolderID=2"">Databases</a><ul><li>SQL Logins</li></ul>", Open("Passwords/Default.aspx"))
    End Sub

    <Fact>
    Public Sub UpdateStatus_shows_the_loading_image()
        Assert.Contains("src=""/App_JScript/cs_library-8136.min.js""", Open(Url))
        Assert.Contains("function updateStatus(){document.getElementById(""loadingImage1"").style.display=""inline""}", Open("App_JScript/cs_library-8136.min.js"))
    End Sub

End Class
