''' <summary>
''' Holds one notification: its type, origin, message and display delay, plus an optional form and
''' an object for that form. A request built with only a type has no form, so showRequestForm does
''' nothing for it. A request built with a form hands the object to that form when requestClicked
''' asks it to show the form. Then it initializes the form, shows it and brings it to the front.
''' Type and getNotifyType read the same field.
''' </summary>
Public Class NotificationRequest
    Dim gRequestForm As RequestForm
    Dim gRequestObject As Object

    Dim gNotifyType As NotifyType = NotifyType.Info
    Public delay As Integer
    Dim gMessage As String
    Dim gOrigin As String
    Public Property origin() As String
        Get
            Return gOrigin
        End Get
        Set(ByVal value As String)
            gOrigin = value
        End Set
    End Property

    Public Function getNotifyType() As NotifyType
        Return gNotifyType
    End Function

    Public Property message() As String
        Get
            Return gMessage
        End Get
        Set(ByVal value As String)
            gMessage = value
        End Set
    End Property

    Public Property Type() As NotifyType
        Get
            Return gNotifyType
        End Get
        Set(ByVal value As NotifyType)
            gNotifyType = value
        End Set
    End Property

    Public Enum NotifyType
        Critical
        Fault
        Warning
        Info
        InfoNoDelay
        Request
        UrgentRequest
    End Enum

    Sub New(ByVal aNotifyType As NotifyType, ByVal aRequestForm As RequestForm, ByVal aRequestObject As Object)
        gNotifyType = aNotifyType
        gRequestForm = aRequestForm
        gRequestObject = aRequestObject
    End Sub

    Sub New(ByVal aNotifyType As NotifyType)
        gNotifyType = aNotifyType
        gRequestForm = Nothing
        gRequestObject = Nothing
    End Sub

    Public Function showRequestForm() As Boolean
        If gRequestForm IsNot Nothing Then
            gRequestForm.setRequestObject(gRequestObject)
            gRequestForm.initialize()
            gRequestForm.Show()
            gRequestForm.BringToFront()
            gRequestForm.Focus()
        End If
        Return False
    End Function


End Class
