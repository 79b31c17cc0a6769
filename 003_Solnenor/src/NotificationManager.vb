Public Class NotificationManager
    ''' <summary>
    ''' When True, each Notify* method except NotifyRequest and NotifyUrgentRequest returns at once
    ''' unless its caller passes pEvenOnShutdown.
    ''' </summary>
    Public Shared shuttingDown As Boolean = False
    ''' <summary>
    ''' Raised once per queued request on the background worker thread, not the UI thread, so
    ''' handlers run there and must marshal any form work themselves.
    ''' </summary>
    Public Shared Event Notify(ByVal pName As String, ByVal pMessage As String, ByVal pType As System.Windows.Forms.ToolTipIcon, ByVal aNotifyRequest As NotificationRequest)

    ''' <summary>
    ''' Pending requests, with index 0 as the head; the head stays in the list until its Notify
    ''' handlers have returned.
    ''' </summary>
    Shared gRequestList As New ArrayList
    Shared tNotifyThread As Threading.Thread
    Shared gMinimuNotificationDuration As Integer = 5000
    ''' <summary>
    ''' Set before the worker starts, so that start calls made while it runs do not create a second
    ''' thread; it is cleared only under notifyLock.
    ''' </summary>
    Shared gRunning As Boolean = False
    Shared notifyLock As New Object
    Shared gCurrentRequest As NotificationRequest = Nothing
    ''' <summary>
    ''' Rolling text history, capped at the newest 100 entries by addMessage; it is read and written
    ''' without taking notifyLock.
    ''' </summary>
    Shared gLastMessagesQueue As New ArrayList

    ''' <summary>
    ''' Appends to the tail and wakes the worker if it is idle, then returns the same request so the
    ''' caller can keep a reference to it.
    ''' </summary>
    Public Shared Function addRequest(ByVal aNotificationRequest As NotificationRequest) As NotificationRequest
        SyncLock notifyLock
            gRequestList.Add(aNotificationRequest)
            start()
        End SyncLock
        Return aNotificationRequest
    End Function

    Public Shared Sub addMessage(ByVal aMessage As String)
        gLastMessagesQueue.Add(Now & " " & aMessage)
        ' For example, the 101st add makes Count 101, so RemoveRange(0, 1) drops the oldest entry
        ' and the newest 100 remain.
        If (gLastMessagesQueue.Count > 100) Then
            gLastMessagesQueue.RemoveRange(0, gLastMessagesQueue.Count - 100)
        End If
    End Sub

    Public Shared Function getLastMessages() As ArrayList
        If (gLastMessagesQueue Is Nothing) Then
            gLastMessagesQueue = New ArrayList
        End If
        ' Returns the live list rather than a copy, so callers see later additions and trimming.
        Return gLastMessagesQueue
    End Function

    Public Shared Function addUrgentRequest(ByVal aNotificationRequest As NotificationRequest) As NotificationRequest
        aNotificationRequest.Type = NotificationRequest.NotifyType.UrgentRequest
        SyncLock notifyLock
            ' Index 0 puts the request ahead of the head that may still be showing; later urgents
            ' go before earlier ones, so adding U then V to [A, B] gives [V, U, A, B].
            gRequestList.Insert(0, aNotificationRequest)
            start()
        End SyncLock
        Return aNotificationRequest
    End Function

    ''' <summary>
    ''' Every caller in this class holds notifyLock here, which keeps the gRunning check and set
    ''' from racing and starting two workers.
    ''' </summary>
    Public Shared Sub start()
        If Not gRunning Then
            tNotifyThread = New Threading.Thread(AddressOf notificationProcessor)
            If (tNotifyThread.ThreadState = Threading.ThreadState.Unstarted) Then
                gRunning = True
                tNotifyThread.Start()
            End If
        End If
    End Sub

    Public Shared Sub shutdown(ByVal pMode As App.ShutdownModes)
        Try
            If tNotifyThread IsNot Nothing Then
                ' pMode is ignored; any exception from the abort is swallowed, and gRunning is not
                ' reset.
                tNotifyThread.Abort()
            End If
        Catch
        End Try
    End Sub

    Public Shared Sub requestClicked(ByVal aNotificationRequest As NotificationRequest)
        gCurrentRequest = aNotificationRequest
        gCurrentRequest.showRequestForm()
    End Sub

    Public Shared Sub NotifyInfo(ByVal pOrigin As String, ByVal pMessage As String, Optional ByVal pEvenOnShutdown As Boolean = False)
        If (Not pEvenOnShutdown) AndAlso shuttingDown Then Exit Sub
        Dim aReq As NotificationRequest
        ' The Info flag only decides whether a balloon is queued; the message is still recorded in
        ' the history below.
        If Info.showInfo Then
            aReq = New NotificationRequest(NotificationRequest.NotifyType.Info)
            aReq.origin = pOrigin
            aReq.message = pMessage
            ' delay is carried on the request for Notify handlers; the worker itself never waits
            ' on it.
            aReq.delay = 0
            NotificationManager.addRequest(aReq)
        End If
        NotificationManager.addMessage(pOrigin & ":" & pMessage)
    End Sub

    Public Shared Sub NotifyWarning(ByVal pOrigin As String, ByVal pMessage As String, Optional ByVal pEvenOnShutdown As Boolean = False)
        If (Not pEvenOnShutdown) AndAlso shuttingDown Then Exit Sub
        Dim aReq As NotificationRequest
        If Info.showWarning Then
            aReq = New NotificationRequest(NotificationRequest.NotifyType.Warning)
            aReq.origin = pOrigin
            aReq.message = pMessage
            aReq.delay = 5000
            NotificationManager.addRequest(aReq)
        End If
        NotificationManager.addMessage(pOrigin & ":" & pMessage)
    End Sub

    Public Shared Sub NotifyError(ByVal pOrigin As String, ByVal pMessage As String, Optional ByVal pEvenOnShutdown As Boolean = False)
        If (Not pEvenOnShutdown) AndAlso shuttingDown Then Exit Sub
        ' A fresh, never-thrown exception, so it carries no stack trace; it exists only to fill
        ' the log call's exception argument.
        Dim ex As New Exception
        Try
            App.errorHandler.WriteToErrorLog(pOrigin & ":" & pMessage, ex, "Error in " & pOrigin, True)
            Dim aReq As NotificationRequest
            If Info.showError Then
                aReq = New NotificationRequest(NotificationRequest.NotifyType.Fault)
                aReq.origin = pOrigin
                aReq.message = pMessage
                aReq.delay = 7500
                NotificationManager.addRequest(aReq)
            End If
            NotificationManager.addMessage(pOrigin & ":" & pMessage)
        Catch e As Exception
            ' A new NotificationManager instance is passed as the source object for the critical
            ' handler.
            ErrorHandler.GetInstance().HandleCriticalException(New NotificationManager, e)
        End Try
    End Sub

    ''' <summary>
    ''' Same path as NotifyError, except that Info.showError is not consulted, so a balloon is
    ''' always queued.
    ''' </summary>
    Public Shared Sub NotifyFailure(ByVal pOrigin As String, ByVal pMessage As String, Optional ByVal pEvenOnShutdown As Boolean = False)
        If (Not pEvenOnShutdown) AndAlso shuttingDown Then Exit Sub
        Try
            Dim ex As New Exception
            App.errorHandler.WriteToErrorLog(pOrigin & ":" & pMessage, ex, "Error in " & pOrigin, True)

            Dim aReq As New NotificationRequest(NotificationRequest.NotifyType.Fault)
            aReq.origin = pOrigin
            aReq.message = pMessage
            aReq.delay = 7500
            NotificationManager.addRequest(aReq)
            NotificationManager.addMessage(pOrigin & ":" & pMessage)
        Catch e As Exception
            ErrorHandler.GetInstance().HandleCriticalException(New NotificationManager, e)
        End Try
    End Sub

    ''' <summary>
    ''' Skips the error log and the message history, so the only work is queuing the balloon.
    ''' </summary>
    Public Shared Sub NotifyFailure_No_IO(ByVal pOrigin As String, ByVal pMessage As String, Optional ByVal pEvenOnShutdown As Boolean = False)
        If (Not pEvenOnShutdown) AndAlso shuttingDown Then Exit Sub
        Try
            Dim aReq As New NotificationRequest(NotificationRequest.NotifyType.Fault)
            aReq.origin = pOrigin
            aReq.message = pMessage
            aReq.delay = 7500
            NotificationManager.addRequest(aReq)
        Catch e As Exception
            ErrorHandler.GetInstance().HandleCriticalException(New NotificationManager, e)
        End Try
    End Sub

    ''' <summary>
    ''' The caller supplies the request object; its type, origin, message and delay are overwritten,
    ''' and it goes to the tail.
    ''' </summary>
    Public Shared Sub NotifyRequest(ByVal pOrigin As String, ByVal pMessage As String, ByVal aNotifyRequest As NotificationRequest)
        aNotifyRequest.Type = NotificationRequest.NotifyType.Request
        aNotifyRequest.origin = pOrigin
        aNotifyRequest.message = pMessage
        aNotifyRequest.delay = 7500
        NotificationManager.addRequest(aNotifyRequest)
    End Sub

    Public Shared Sub NotifyUrgentRequest(ByVal pOrigin As String, ByVal pMessage As String, ByVal aNotifyRequest As NotificationRequest)
        aNotifyRequest.Type = NotificationRequest.NotifyType.UrgentRequest
        aNotifyRequest.origin = pOrigin
        aNotifyRequest.message = pMessage
        aNotifyRequest.delay = 7500
        ' addUrgentRequest sets the type to UrgentRequest again and inserts the request at the
        ' head.
        NotificationManager.addUrgentRequest(aNotifyRequest)
    End Sub

    Private Shared Sub notificationProcessor()
        gRunning = True
        ' Drains the queue; each pass shows and then removes exactly one request.
        While (gRequestList.Count > 0)
            handleNotification()
        End While
        ' Under the lock of addRequest, so a request added after the last check starts a new
        ' worker, here or there.
        SyncLock notifyLock
            gRunning = False
            If gRequestList.Count > 0 Then start()
        End SyncLock
    End Sub

    Private Shared Sub handleNotification()
        If gRequestList.Count = 0 Then Exit Sub
        ' The request is read but left in the queue while handlers run. It is removed only after
        ' the event returns, as itself, since an urgent request may have gone before it meanwhile.
        Dim aNotifyRequest As NotificationRequest
        SyncLock notifyLock
            aNotifyRequest = DirectCast(gRequestList(0), NotificationRequest)
        End SyncLock
        ' Warning is the default, so Warning, Request, UrgentRequest and any other unlisted type
        ' all show the warning icon.
        Dim aIcon As System.Windows.Forms.ToolTipIcon = ToolTipIcon.Warning

        If aNotifyRequest.getNotifyType = NotificationRequest.NotifyType.Info Then
            aIcon = ToolTipIcon.Info
        ElseIf aNotifyRequest.getNotifyType = NotificationRequest.NotifyType.InfoNoDelay Then
            aIcon = ToolTipIcon.Info
        ElseIf aNotifyRequest.getNotifyType = NotificationRequest.NotifyType.Critical Then
            aIcon = ToolTipIcon.Error
        ElseIf aNotifyRequest.getNotifyType = NotificationRequest.NotifyType.Fault Then
            aIcon = ToolTipIcon.Error
        End If
        ' The event is synchronous, so the next request is not raised until every handler has
        ' returned; slow handlers pace the whole queue.
        RaiseEvent Notify(aNotifyRequest.origin, aNotifyRequest.message, aIcon, aNotifyRequest)
        SyncLock notifyLock
            gRequestList.Remove(aNotifyRequest)
        End SyncLock
    End Sub

End Class
