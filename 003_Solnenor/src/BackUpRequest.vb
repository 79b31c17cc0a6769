''' <summary>
''' One file change waiting in the RequestManager. processTime is when its delay started; setNow
''' restarts that delay when the same change is reported again.
''' </summary>
Public Class BackUpRequest
    Private gProcessTime As Date
    Private gProcessPath As String = ""
    Private gProcessPathOld As String = ""
    Private gProcessAction As FileProperties.BackupAction = FileProperties.BackupAction.None

    Public Sub New(ByVal pProcessTime As Date, ByVal pProcessPath As String, ByVal pProcessPathOld As String, ByVal pProcessAction As FileProperties.BackupAction)
        gProcessTime = pProcessTime
        gProcessPath = pProcessPath
        gProcessPathOld = pProcessPathOld
        gProcessAction = pProcessAction
    End Sub

    Public Sub setNow()
        gProcessTime = Now
    End Sub

    Public ReadOnly Property processTime() As Date
        Get
            Return gProcessTime
        End Get
    End Property

    Public ReadOnly Property processPath() As String
        Get
            Return gProcessPath
        End Get
    End Property

    ''' <summary>
    ''' The path before a rename; empty for the other actions.
    ''' </summary>
    Public ReadOnly Property processPathOld() As String
        Get
            Return gProcessPathOld
        End Get
    End Property

    Public ReadOnly Property processAction() As FileProperties.BackupAction
        Get
            Return gProcessAction
        End Get
    End Property
End Class
