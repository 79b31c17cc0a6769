''' <summary>
''' Nests the BackupResult enum, whose five values name possible backup outcomes.
''' </summary>
Public Class Enums
    Public Enum BackupResult
        processed
        notfound
        notprocessed
        orphaned
        targetNewer
    End Enum

End Class
