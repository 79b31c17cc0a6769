Module Util
	''' <summary>
	''' Set by the -debug argument in the startup handler; while False, dbgMsg shows nothing.
	''' </summary>
	Public isDebug As Boolean = False

	''' <summary>
	''' Shows a message box ONLY in debug mode (-debug)
	''' </summary>
	''' <param name="aMessage">The message to show.</param>
	Public Sub dbgMsg(aMessage)
		If isDebug Then
			MsgBox(aMessage, MsgBoxStyle.Information)
		End If
	End Sub
End Module

Module Secure
	''' <summary>
	''' Checks whether the current user runs with administrator rights.
	''' </summary>
	Public Function IsAdmin() As Boolean
		Dim lIdentity = Security.Principal.WindowsIdentity.GetCurrent()
		Dim lPrincipal = New Security.Principal.WindowsPrincipal(lIdentity)
		Return lPrincipal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
	End Function

	''' <summary>
	''' Tries to start an executable with the administrative privilege.
	''' aApplication     - the executable to start with the administrative privilege.
	''' aArguments       - the command line parameters for the executable.
	''' aWait            - Indicates to wait until the created process ends.
	''' </summary>
	Public Sub runAsAdmin(Optional aApplication As String = Nothing, Optional aArguments As String = Nothing, Optional aWait As Boolean = True)
		Dim lApplication As String = aApplication
		If String.IsNullOrEmpty(lApplication) Then
			lApplication = Application.ExecutablePath
		End If

		Dim pInfo As New ProcessStartInfo
		With pInfo
			' The runas verb only takes effect through the shell, so this must stay True.
			.UseShellExecute = True
			.WorkingDirectory = Environment.CurrentDirectory
			.FileName = lApplication
			.Arguments = aArguments
			' Asks Windows for elevation; declining the prompt makes Process.Start throw, and the
			' message is shown.
			.Verb = "runas"
		End With
		Try
			Using lProcess As Process = System.Diagnostics.Process.Start(pInfo)
				If aWait Then
					' Keeps the caller alive until the elevated copy has finished its change.
					lProcess.WaitForExit()
				End If
			End Using
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

End Module
