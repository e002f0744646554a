' The data file: sites, folders, password lists and permissions, read and written as one DataSet with its schema inline
Public Module PasswordData
    Public ReadOnly FileLock As New Object

    Private ReadOnly Property FilePath As String
        Get
            Return HttpContext.Current.Server.MapPath("~/App_Data/Passwords.xml")
        End Get
    End Property

    Public Function Load() As DataSet
        Dim data As New DataSet()
        SyncLock FileLock
            data.ReadXml(FilePath)
        End SyncLock
        Return data
    End Function

    Public Sub Save(data As DataSet)
        SyncLock FileLock
            data.WriteXml(FilePath, XmlWriteMode.WriteSchema)
        End SyncLock
    End Sub
End Module
