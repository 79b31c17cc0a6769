' Reads command-line switches and adds or removes a program path under the Windows Run registry
' key, either per user or machine-wide. When the machine-wide key must change and the process is
' not an administrator, it relaunches itself elevated through runAsAdmin and waits for that copy
' to finish. Every path sets e.Cancel, so startup never continues past this handler. The -debug
' switch sets the shared isDebug flag that gates every dbgMsg box.
Imports Microsoft.Win32.Registry
Imports System.Security.AccessControl

Namespace My
Partial Class MyApplication

	Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
		Try
			Dim val As String = Nothing
			Dim name As String = Nothing
			Dim isAllUsers As Boolean = False
			Dim setOn As Boolean = True
			Dim asAdmin As Boolean = False
			Dim isForAll As Boolean = False
			Dim neededAdmin As Boolean = False
			Dim doUnset As String = ""
			Dim doDebug As String = ""
			Dim doAllUsers As String = ""
			For Each arg As String In e.CommandLine
				If Not String.IsNullOrEmpty(arg) Then
					Dim lArg As String = arg.ToLower
					If lArg.StartsWith("-app=") Then
						' The path is taken from the lowercased argument, so "-app=C:\X.exe"
						' stores "c:\x.exe"; name below keeps the original case.
						val = lArg.Substring(5).Trim()
						val = val.Trim(""""c)
					ElseIf lArg.StartsWith("-name=") Then
						name = arg.Substring(6).Trim()
						name = name.Trim(""""c)
					ElseIf lArg.Equals("-allusers") Then
						isAllUsers = True
						doAllUsers = " -allusers "
					ElseIf lArg.Equals("-unset") Then
						doUnset = " -unset "
						setOn = False
					ElseIf lArg.Equals("-asadmin") Then
						asAdmin = True
					ElseIf lArg.Equals("-debug") Then
						isDebug = True
						doDebug = " -debug "
					End If
				End If
			Next
			' Without -name, the file name is used, with ".exe" dropped and the first letter
			' uppercased: "c:\tools\notepad.exe" gives "Notepad". A missing -app makes FileInfo
			' throw, which ends in the Catch message box.
			If String.IsNullOrEmpty(name) Then
				Dim vInfo As New IO.FileInfo(val)
				name = vInfo.Name
				If name.ToLower.EndsWith(".exe") Then
					name = name.Substring(0, name.Length - 4)
					name = name.Substring(0, 1).ToUpper() & name.Substring(1)
				End If
			End If
			' isForAll records whether a machine-wide entry with this name already exists.
			Dim vCheckKey = LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
			If vCheckKey.GetValue(name) IsNot Nothing Then
				isForAll = True
			End If
			vCheckKey.Close()
			dbgMsg("isForAll=" & isForAll & "  - doset=" & setOn & "  - allusers=" & isAllUsers)
			' Comparison binds before Not and And before Or, so admin is needed when -allusers
			' asks for a state the machine key does not have, or when no -allusers is given but a
			' machine-wide entry exists and will be removed.
			If isAllUsers And Not setOn = isForAll Or (Not isAllUsers And isForAll) Then
				neededAdmin = True
			End If
			If isDebug Then
				If IsAdmin() Then
					dbgMsg("We are Admin")
				Else
					dbgMsg("We are NOT Admin")
				End If
			End If


			If neededAdmin And Not IsAdmin() Then
				If Not asAdmin Then
					dbgMsg("Need to restart in admin mode")
					' The relaunch adds -asadmin so that an elevated copy still lacking admin
					' rights shows the error below instead of relaunching again.
					runAsAdmin(, "-name=""" & Replace(name, """", "\""") & """ -app=""" & Replace(val, """", "\""") & """ " & doAllUsers & " -asadmin " & doUnset & doDebug)
					dbgMsg("Back and done")
					e.Cancel = True
				Else
					MsgBox("Could not request Administrator Privilege!" & vbCrLf & "Please restart the application as administrator.", MsgBoxStyle.Critical)
					e.Cancel = True
				End If

			Else

				If neededAdmin Then
					Dim lStartupManagerKey As Microsoft.Win32.RegistryKey = LocalMachine.OpenSubKey("SOFTWARE\Quaritec\Solnenor\StartupManager", True)
					If lStartupManagerKey Is Nothing Then
						LocalMachine.CreateSubKey("SOFTWARE\Quaritec\Solnenor\StartupManager").Close()
						lStartupManagerKey = LocalMachine.OpenSubKey("SOFTWARE\Quaritec\Solnenor\StartupManager", True)
					End If
					Dim lRunKey = LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.FullControl)
					' The Else branch also runs without -allusers, removing a machine-wide entry;
					' DeleteValue with False ignores a missing value.
					If setOn And isAllUsers Then
						dbgMsg("Adding LocalMachine key " & name & ": " & val)
						lRunKey.SetValue(name, val)
						lStartupManagerKey.SetValue("Manager", My.User.Name)
					Else
						dbgMsg("Removing LocalMachine key " & name)
						lRunKey.DeleteValue(name, False)
						lStartupManagerKey.DeleteValue("Manager", False)
					End If
					lRunKey.Close()
					lStartupManagerKey.Close()
				End If

				Dim rKey = CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.FullControl)
				' Any -allusers or -unset run removes the per-user entry, so at most one of the
				' two Run keys keeps the name.
				If setOn And Not isAllUsers Then
					dbgMsg("Adding CurrentUser key " & name & ": " & val)
					rKey.SetValue(name, val)
				Else
					dbgMsg("Removing CurrentUser key " & name)
					rKey.DeleteValue(name, False)
				End If
				rKey.Close()

			End If
			e.Cancel = True
		Catch ex As Exception
			MsgBox("Could not change startup settings for the application: " & ex.Message, MsgBoxStyle.Critical)
			e.Cancel = True
		End Try

	End Sub

End Class
End Namespace
