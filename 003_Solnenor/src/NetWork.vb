''' <summary>
''' Holds the settings for connecting a network share: its UNC path, the drive letter it maps to,
''' the user, and that user's password in plain and encrypted form. Setting either password property
''' stores the value first and then calls a private routine for that form, so the two password
''' fields are updated only through their own setters.
''' </summary>
Public Class NetWork

    ''' <summary>
    ''' Nothing is initialised here, so every field stays Nothing until its property is set.
    ''' </summary>
    Public Sub New()

    End Sub

    Private gUNC As String
    Private gDrive As String
    Private gUser As String
    Private gEncryptedPassWord As String
    Private gPassWord As String

    'UNC of sharepoint  
    'e.g. \\<sharepoint>\C$

    Public Property UNC() As String
        Get
            Return gUNC
        End Get
        Set(ByVal value As String)
            gUNC = value
        End Set
    End Property
    'Drive (e.g. "U:")
    Public Property Drive() As String
        Get
            Return gDrive
        End Get
        Set(ByVal value As String)
            gDrive = value
        End Set
    End Property

    'user allowed to connect
    Public Property User() As String
        Get
            Return gUser
        End Get
        Set(ByVal value As String)
            gUser = value
        End Set
    End Property

    ' there simply is no encrytion, use password only 
    Public Property EncryptedPassWord() As String
        Get
            Return gEncryptedPassWord
        End Get
        Set(ByVal value As String)
            gEncryptedPassWord = value
            ' The field is assigned before this call, so decryptPassWord works on the new
            ' encrypted value rather than the previous one.
            decryptPassWord()

        End Set
    End Property
    Public Property PassWord() As String
        Get
            Return gPassWord
        End Get
        Set(ByVal value As String)
            gPassWord = value
            ' Same order as the encrypted setter: gPassWord holds the new value before
            ' encryptPassWord runs.
            encryptPassWord()
        End Set
    End Property
    Private Sub encryptPassWord()
    End Sub
    Private Sub decryptPassWord()
    End Sub
End Class
