' Records application errors and log messages in one shared object that appends them to a file.
' Callers get it through GetInstance, which creates it once under a mutex. Critical exceptions set
' a flag, show a message box with the stack trace, then go through WriteToErrorLog, which swallows
' any failure from the private writer that formats and appends an entry. Plain log lines go to the
' same file.
Imports System.Threading
Imports System.IO
Imports Solnenor.App

Public Class ErrorHandler

	Private Shared _singleton As ErrorHandler
	''' <summary>
	''' Guards the lazy creation so threads racing on the first call cannot build two instances.
	''' </summary>
	Private Shared _mu As New Mutex()

	Private gCriticalErrorOccured As Boolean = False
	''' <summary>
	''' Holds the time written before the first WriteToLog line, so that header appears once per
	''' instance.
	''' </summary>
	Private gLastLogDate As String = Nothing

	Private WithEvents dispatcher As New WebIO7.Dispatcher

	' -- singleton --
	Private Sub New()
	End Sub

	Public Shared Function GetInstance() As ErrorHandler
		_mu.WaitOne()
		Try
			If _singleton Is Nothing Then
				_singleton = New ErrorHandler()
			End If
		Finally
			_mu.ReleaseMutex()
		End Try

		Return _singleton
	End Function

	' -- info --

	Public ReadOnly Property criticalErrorOccured() As Boolean
		Get
			Return gCriticalErrorOccured
		End Get
	End Property

	' -- log/report info -- 

	Public Sub LogEvent(ByVal pOrigin As String, ByVal pMessage As String)
		WriteToLog(pOrigin & ":" & pMessage)
	End Sub

	''' <summary>
	''' Fits the thread-exception event signature and forwards the wrapped exception to the overload
	''' below.
	''' </summary>
	Public Sub HandleCriticalException(ByVal Sender As Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
		HandleCriticalException(Sender, t.Exception)
	End Sub

	Public Sub HandleCriticalException(ByVal Sender As Object, ByVal e As System.Exception)
		' Set first, so criticalErrorOccured reads true even if the message box or logging fails.
		gCriticalErrorOccured = True
		Dim strName As String = "???"
		Try
			' A Nothing sender makes GetType throw, leaving the name as "???".
			strName = Sender.GetType().Name
		Catch lEx As Exception
			' nothing to do here..
		End Try
		Dim S As String = "An exception occured in " + strName + ": " + e.Message + Chr(13) + Chr(10) + e.StackTrace + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "Error logged in " + getErrorLogPath()
		MsgBox(S, MsgBoxStyle.Critical)
		WriteToErrorLog(e.Message, e, "Critical application exception")
	End Sub

	Public Shared Function buildStackTrace(Optional ByVal aStepsToSkip As Integer = 1) As String
		' True asks for file and line details; the default skip of 1 drops this method's own
		' frame.
		Dim lST As New System.Diagnostics.StackTrace(aStepsToSkip, True)
		Return lST.ToString
	End Function

	Public Sub WriteToErrorLog(ByVal msg As String, ByVal ex As System.Exception, ByVal title As String, Optional ByVal reportOnline As Boolean = True)
		Try
			_WriteToErrorLog(msg, ex, title)
		Catch sf As Exception
		End Try
	End Sub

	' writes to a log file that persists when app terminates
	Private Function _WriteToErrorLog(ByVal msg As String, ByVal ex As System.Exception, ByVal title As String) As String

		Try
			Dim logFolder As String = getErrorLogPath()
			If Not Directory.Exists(logFolder) Then
				Directory.CreateDirectory(logFolder)
			End If

			Dim lExceptionMessage As String = ex.Message
			' An exception created but never thrown has no stack trace.
			Dim lExceptionStackTrace As String = ex.StackTrace
			If lExceptionStackTrace Is Nothing Then
				lExceptionStackTrace = buildStackTrace(2) ' skip this stacktrace building method and our logger
			End If

			' Append mode creates the file if it is missing, otherwise adds to its end.
			Dim fs As New FileStream(getErrorLogFile(), FileMode.Append, FileAccess.Write)
			Dim w As New StreamWriter(fs)
			Dim LogStr As String = "================================================" & vbNewLine
			LogStr += "App/Date/Time: " & getDisplayName() & " " & System.DateTime.Now.ToString() & vbNewLine
			LogStr += "................................................" & vbNewLine
			LogStr += "Title: " & title & vbNewLine
			LogStr += "Message: " & msg & vbNewLine
			LogStr += "Exception: " & ex.GetType.FullName & ": " & lExceptionMessage & vbNewLine
			LogStr += "StackTrace: " & lExceptionStackTrace & vbNewLine
			w.Write(LogStr)
			w.Write(vbNewLine)
			w.Flush()
			w.Close()
			fs.Close()
			Return LogStr
		Catch eeek As Exception
			' The returned text carries the logged exception's message, not the write failure.
			Return "Could not write to log file: " & ex.Message
		End Try
	End Function

	Public Sub WriteToLog(ByVal msg As String)


		Try
			Dim fs As New FileStream(getErrorLogFile(), FileMode.Append, FileAccess.Write)
			Dim w As New StreamWriter(fs)
			If gLastLogDate = Nothing Then
				gLastLogDate = System.DateTime.Now.ToString
				w.Write(gLastLogDate & vbNewLine)
			End If
			w.Write(msg & vbNewLine)
			w.Flush()
			w.Close()
			fs.Close()
		Catch eeek As Exception
		End Try

	End Sub

End Class
