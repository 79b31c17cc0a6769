Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Solnenor.frmFSW
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            If Not App.getBoolProperty("show_splashscreen", False) Then
                Me.SplashScreen = Nothing
            Else
                Me.SplashScreen = My.Forms.SolnenorSplash
            End If
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
            Dim currentProcess As Process = Process.GetCurrentProcess()
            Dim currentStart As Long = currentProcess.StartTime.ToBinary()
            Dim processes As Process()
            Dim processName As String
            Dim moduleName As String = currentProcess.MainModule.ModuleName
            moduleName = moduleName.Replace(".vshost.", ".")
            processName = IO.Path.GetFileNameWithoutExtension(moduleName)
            processes = Process.GetProcessesByName(processName)
            Dim otherProcess As Process
            Dim startedDialog As AlreadyStarted
            For Each otherProcess In processes
                If otherProcess.SessionId = currentProcess.SessionId AndAlso Not otherProcess.HasExited AndAlso otherProcess.Id <> currentProcess.Id Then
                    If otherProcess.StartTime.ToBinary() < currentStart Then
                        StartupManag.init()
                        If Not StartupManag.doubleRegistered Then
                            startedDialog = New AlreadyStarted("Solnenor! Backup")
                            If startedDialog.ShowDialog() <> DialogResult.Retry Then
                                ErrorHandler.GetInstance().LogEvent("Startup", "Solnenor is already running")
                                System.Windows.Forms.Application.Exit()
                                e.Cancel = True
                            End If
                        Else
                            ErrorHandler.GetInstance().LogEvent("Startup", "Solnenor is already running")
                            System.Windows.Forms.Application.Exit()
                            e.Cancel = True
                        End If
                    End If
                End If
            Next
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Try
                ErrorHandler.GetInstance().HandleCriticalException(sender, e)
            Catch ex As Exception
                Try
                    MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "Application Error")
                Catch ex2 As Exception
                    MsgBox("This is bad! An unrecoverable error occured! Sorry.", MsgBoxStyle.Critical, "Application Error")
                End Try
            End Try
        End Sub
    End Class
End Namespace
