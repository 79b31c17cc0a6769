''' <summary>
''' Collects file backup requests and holds each one until a filter check and a delay allow it to be
''' processed. addRequest puts time-stamped requests into an evaluation list, or refreshes the
''' timestamp of a matching recent request. The thread started by startManager moves each evaluated
''' request into the queue when the configuration's filter matches its path, and drops it otherwise.
''' Consumers read the front of the queue with timeToNext and getRequest. config must be set before
''' startManager, and filters load once per start on the first check.
''' </summary>
Public Class RequestManager
    '''' Members
    Private gBckEval As New ArrayList
    ''' <summary>
    ''' Requests whose path passed the filter, in the order the evaluation thread added them;
    ''' getRequest takes them from the front.
    ''' </summary>
    Private gBckQueue As New ArrayList
    Private gSecsToWait As Integer = 5 'seconds => 5 seconds by default but will be set to a more realistic value during execution
    ''' <summary>
    ''' Path and action of the most recently created request; addRequest compares against them to
    ''' spot repeats, and refreshing an existing request leaves them unchanged.
    ''' </summary>
    Private gLastFile As String = ""
    Private gLastAction As FileProperties.BackupAction = FileProperties.BackupAction.None
    Private gRunning As Boolean = False
    Private gWaiting As Boolean = False
    Private gConfig As TaskConfiguration = Nothing
    ''' <summary>
    ''' Cleared by startManager so the filters are reloaded on the first validation after every
    ''' start.
    ''' </summary>
    Private gFiltersLoaded As Boolean = False

    Private tValidateThread As Threading.Thread
    Public Property config() As TaskConfiguration
        Get
            Return gConfig
        End Get
        Set(ByVal value As TaskConfiguration)
            gConfig = value
        End Set
    End Property
    ''' <summary>
    ''' Throws before starting the thread when no configuration is set, because isValidPath reads
    ''' gConfig; gRunning is set before Start so the loop does not exit at once.
    ''' </summary>
    Public Sub startManager()
        If (gConfig Is Nothing) Then
            Throw New Exception("BUG: Config not set!")
        End If
        tValidateThread = New Threading.Thread(AddressOf evaluationProcessor)
        gFiltersLoaded = False
        gRunning = True
        tValidateThread.Start()

    End Sub
    ''' <summary>
    ''' Clearing gRunning first makes the evaluation thread's error handler skip reporting the abort
    ''' that follows.
    ''' </summary>
    Public Sub stopManager()
        gRunning = False
        If (tValidateThread IsNot Nothing) Then
            tValidateThread.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Returns the list object itself, so callers see and can change the manager's live state.
    ''' </summary>
    Public Function getEvalList() As ArrayList
        Return gBckEval
    End Function
    Public Function getQueueList() As ArrayList
        Return gBckQueue
    End Function

    Public Property secondsToWait() As Integer
        Get
            Return gSecsToWait
        End Get
        Set(ByVal wait As Integer)
            gSecsToWait = wait
        End Set
    End Property

    ''' <summary>
    ''' Stamps the request with the current time, which timeToNext measures from, and records path
    ''' and action for repeat detection.
    ''' </summary>
    Private Sub createRequest(ByVal pProcessPath As String, ByVal pProcessPathOld As String, ByVal pProcessAction As FileProperties.BackupAction)
        gBckEval.Add(New BackUpRequest(Now, pProcessPath, pProcessPathOld, pProcessAction))
        gLastFile = pProcessPath
        gLastAction = pProcessAction
    End Sub
    ''' <summary>
    ''' A request repeats the last one when the path is the same and either the action is the same
    ''' or the last action was Create and this one is Update; e.g. Create then Update of the same
    ''' file refreshes a timestamp instead of adding a second request.
    ''' </summary>
    Public Sub addRequest(ByVal pProcessPath As String, ByVal pProcessPathOld As String, ByVal pProcessAction As FileProperties.BackupAction)
        '' We already work with this path!
        If pProcessPath = gLastFile And (pProcessAction = gLastAction Or (gLastAction = FileProperties.BackupAction.Create) And (pProcessAction = FileProperties.BackupAction.Update)) Then
            Try
                ' Refreshes the timestamp of the newest pending evaluation, else of the newest
                ' queued request, when it is for this path, so its delay restarts. Otherwise the
                ' earlier request has moved on or was filtered out, and a new one is added.
                If gBckEval.Count > 0 AndAlso DirectCast(gBckEval(gBckEval.Count - 1), BackUpRequest).processPath = pProcessPath Then
                    'replace now
                    DirectCast(gBckEval(gBckEval.Count - 1), BackUpRequest).setNow()
                ElseIf gBckQueue.Count > 0 AndAlso DirectCast(gBckQueue(gBckQueue.Count - 1), BackUpRequest).processPath = pProcessPath Then
                    'update on the queue
                    DirectCast(gBckQueue(gBckQueue.Count - 1), BackUpRequest).setNow()
                Else
                    createRequest(pProcessPath, pProcessPathOld, pProcessAction)
                End If
            Catch ex As Exception
                ' Any failure while refreshing is logged and treated as a new request, so the
                ' change is not lost.
                ErrorHandler.GetInstance.WriteToErrorLog("Updating existing backlog failed: " & ex.Message & vbCrLf & "==> Creating new backlog.", ex, "RequestManager.addRequest", True)
                createRequest(pProcessPath, pProcessPathOld, pProcessAction)
            End Try



        Else
            'Create the backup entry
            createRequest(pProcessPath, pProcessPathOld, pProcessAction)
        End If

    End Sub
    ''' <summary>
    ''' Unless pForce is True the user must confirm with Yes; only the queue is cleared, and
    ''' requests still awaiting evaluation remain.
    ''' </summary>
    Public Sub clearAll(ByVal pForce As Boolean)
        If (Not pForce) AndAlso (MsgBox("By clearing the copy queue the backup might not be up-to-date!" & vbLf & "Are you sure you want to cancel this copy process?", _
             MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Nothing) <> MsgBoxResult.Yes) Then
            Exit Sub
        End If
        gBckQueue.Clear()
    End Sub
    ''' <summary>
    ''' Takes index 0, so on an empty queue the ArrayList indexer throws; callers check
    ''' requestsPending first.
    ''' </summary>
    Public Function getRequest() As BackUpRequest
        '' Default behaviour: FIFO 
        Dim result As BackUpRequest = gBckQueue(0)
        gBckQueue.RemoveAt(0)
        Return result
    End Function
    ''' <summary>
    ''' Emptying the remembered path makes the next addRequest create a new request even for the
    ''' same file.
    ''' </summary>
    Public Sub resetDoubleRequest()
        gLastFile = ""
    End Sub
    Public ReadOnly Property requestsPending() As Integer
        Get
            Return gBckQueue.Count
        End Get
    End Property
    Public ReadOnly Property validationsPending() As Integer
        Get
            Return gBckEval.Count
        End Get
    End Property
    ''' <summary>
    ''' Reports "processing..." while either list holds anything, pending evaluation included.
    ''' </summary>
    Public ReadOnly Property status() As String
        Get
            If gBckQueue.Count > 0 Or gBckEval.Count > 0 Then
                Return "processing..."
            Else
                Return "ready" 'Or idle
            End If

        End Get
    End Property
    ''' <summary>
    ''' Returns milliseconds still to wait for the front request, built from the hour, minute and
    ''' second parts of its age; e.g. with a 5-second wait and a 2-second-old request, secs is 2 and
    ''' the result is 3000, while a 7-second-old request gives 0.
    ''' </summary>
    Public Function timeToNext() As Integer
        Dim lReq As BackUpRequest = gBckQueue(0)
        Dim secs As Integer = Now.Subtract(lReq.processTime).Hours * 3600
        secs += Now.Subtract(lReq.processTime).Minutes * 60
        secs += Now.Subtract(lReq.processTime).Seconds
        lReq = Nothing
        If secs < gSecsToWait Then
            Return (gSecsToWait - secs) * 1000
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Runs on the manager's thread until gRunning is False; lLastProcessed records the current
    ''' step so error messages show where a failure happened.
    ''' </summary>
    Private Sub evaluationProcessor()
        Dim lProcessed As BackUpRequest = Nothing
        Dim lLastProcessed As String = "init"
        While gRunning
            Try
                lLastProcessed = "count"
                ' With nothing to evaluate the thread polls every 250 ms.
                If gBckEval.Count = 0 Then
                    gWaiting = True
                    System.Threading.Thread.Sleep(250)
                    gWaiting = False
                Else
                    lLastProcessed = "while"

                    ' The watcher adds and the worker takes while this moves requests, so all three
                    ' lock this manager.
                    SyncLock Me
                    ' Always handles the last entry and removes it at that index, so the newest
                    ' request is evaluated first and no elements shift; paths the filter rejects
                    ' are dropped without queueing.
                    While gBckEval.Count > 0
                        Dim i As Integer = gBckEval.Count - 1
                        lLastProcessed = "ctype"
                        lProcessed = gBckEval.Item(i)
                        lLastProcessed = "valid"
                        If lProcessed IsNot Nothing Then
                            If isValidPath(lProcessed.processPath) Then
                                lLastProcessed = "queue"
                                gBckQueue.Add(lProcessed)
                            End If
                            lLastProcessed = "remove"
                            gBckEval.RemoveAt(i)
                        Else
                            Dim ex = New Exception("lBackupRequest (" + CStr(i) + ") is nothing!")
                            ErrorHandler.GetInstance.WriteToErrorLog("@" & lLastProcessed & ": " & ex.Message, ex, "Evaluation Processor failed!", True)
                            Threading.Thread.Sleep(2500)
                        End If
                    End While
                    End SyncLock
                End If
            Catch ex As Exception
                ' Errors are reported only while running, then the loop pauses 5 seconds before
                ' trying again.
                If (gRunning) Then
                    gWaiting = True
                    NotificationManager.NotifyFailure(ex.TargetSite.Name, "@" & lLastProcessed & ": " & ex.Message, False)
                    ErrorHandler.GetInstance.WriteToErrorLog("@" & lLastProcessed & ": " & ex.Message, ex, "Evaluation Processor failed!", True)
                    Threading.Thread.Sleep(5000)
                    gWaiting = False
                End If
            End Try

        End While
    End Sub
    ''' <summary>
    ''' Loads the configuration's filters on the first call after a start, then lets its filter
    ''' decide whether the path is processed.
    ''' </summary>
    Private Function isValidPath(ByVal aProcessPath As String) As Boolean
        '' Test other criterias => File System filters etc.
        If (Not gFiltersLoaded) Then
            gConfig.loadFilters()
            gFiltersLoaded = True
        End If
        Return gConfig.Filter.match(aProcessPath)
    End Function
End Class
