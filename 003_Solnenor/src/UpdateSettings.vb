' An update-settings form that shows the application's name and version, saves the "check for
' updates on startup" flag, starts a manual update check, opens web pages and tests a proxy
' connection. The connection test builds a WebProxy from the address, port and credential fields
' and applies it to a WebClient when user settings are chosen. It then reads a page through that
' client and judges success by the length of the trimmed response. Results go both to
' NotificationManager and to a message box.
Imports System.IO
Imports System.Net

Public Class UpdateSettings

    Private Sub UpdateSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        initialize(initMode.Create)
        lbAppName.Text = App.getDisplayName
        lbAppVersion.Text = App.getAppFullName

        ' The second argument makes the box checked when no value has been stored yet.
        cbCheckOnstartup.Checked = App.getBoolProperty("UpdateOnStartup", True)
        phUpdateSettings.setMessage("Update")
        phProxySettings.setMessage("Update Proxy Settings")
    End Sub

    Private Sub btCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCheck.Click

        ' The "checking" notice is posted before checkForUpdate(True) runs.
        NotificationManager.NotifyInfo(App.getAppFullName, "Checking for update...", False)
        App.checkForUpdate(True)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCheckOnstartup.CheckedChanged
        ' Saves on every toggle, so no save button is needed; Load reads it back under the same
        ' key.
        App.setBoolProperty("UpdateOnStartup", cbCheckOnstartup.Checked)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.vendor.example/products/solnenor/Solnenor.asp?sid=" & App.getAppSerial)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://www.vendor.example/supportus.html")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Guards CInt below; IsNumeric also accepts values such as "1.5", which CInt rounds to
            ' 2.
            If IsNumeric(tbPort.Text) = False Then
                MsgBox("Port must be a number!", MsgBoxStyle.Exclamation, "Invalid port number")
                Exit Sub
            End If

            Dim wp As New WebProxy(tbAddress.Text, CInt(tbPort.Text))

            ' With a domain the credential takes three arguments; otherwise it takes only user and
            ' password.
            If tbDomain.Text <> "" Or tbDomain.Text.Length > 0 Then
                wp.Credentials = New NetworkCredential(tbUser.Text, mtbPassword.Text, tbDomain.Text)
            Else
                wp.Credentials = New NetworkCredential(tbUser.Text, mtbPassword.Text)
            End If

            Dim myWebClient As New WebClient()


            ' The proxy is applied only for user settings; otherwise myWebClient keeps its default
            ' proxy.
            If rbUserSettings.Checked Then
                myWebClient.Proxy = wp
            End If
            If rbDefaultProxy.Checked Then
                Dim client As New WebClient()
                client.Proxy.Credentials = CredentialCache.DefaultNetworkCredentials

                Dim s As String = System.Text.Encoding.ASCII.GetString(client.DownloadData("http://www.vendor.example/products/solnenor/update.asp"))
                MsgBox(s)
            End If

            Dim myReader As New StreamReader(myWebClient.OpenRead("http://www.vendor.example"))

            ' Trim strips carriage returns and line feeds from both ends of the response.
            Dim del() As Char = {Chr(13), Chr(13), Chr(10)}

            Dim s0 As String = myReader.ReadToEnd.Trim(del)
            myReader.Close()
            ' The response must exceed 100 characters after trimming, so a 40-character reply
            ' counts as a failure.
            If s0.Length > 100 Then
                NotificationManager.NotifyInfo("Updater", "Connection is succesful!", False)
                MsgBox("Connection is succesful!", MsgBoxStyle.Information, "Connection test")
            Else
                NotificationManager.NotifyWarning("Updater", "Connection failed, data was lost!", False)
                MsgBox("Connection failed, data was lost!", MsgBoxStyle.Exclamation, "Connection test")
            End If
        Catch ex As Exception
            ' Any exception raised in the Try block, such as an invalid address, a bad port or a
            ' network error, is reported here with its message.
            NotificationManager.NotifyError("Updater", "Connection failed: " + ex.Message, False)
            MsgBox("Connection failed: " + ex.Message, MsgBoxStyle.Exclamation, "Connection test")
        End Try

    End Sub

    Private Sub rbDefaultProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDefaultProxy.CheckedChanged

    End Sub

    Private Sub rbUserSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserSettings.CheckedChanged

    End Sub
End Class
