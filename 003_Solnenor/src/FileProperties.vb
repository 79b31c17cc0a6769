''' <summary>
''' Kinds of change a backup request carries. The watcher reports Create, Update, Rename and Delete;
''' None only marks that no request has been made yet.
''' </summary>
Public Class FileProperties
    Public Enum BackupAction
        None
        Create
        Update
        Rename
        Delete
    End Enum
End Class
