' Shows a confirmation dialog that asks the user whether to trust the target location of a task's
' configuration. initialize reads the TaskConfiguration handed in as the request object and fills
' the caption, heading, message and page header from it. It must run before OK is pressed, because
' the OK handler calls validateTarget on that same object. Cancel closes the dialog without
' validating.
Option Strict On
Option Explicit On

Imports System.IO

Public Class LocationValidationDialog
    Inherits RequestForm

    ''' <summary>
    ''' Set only in initialize; stays Nothing if that method never ran or the cast there failed.
    ''' </summary>
    Private gConfig As TaskConfiguration = Nothing


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' Relies on initialize having stored the configuration; validation is triggered only from
        ' this button.
        Me.gConfig.validateTarget()
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Public Overrides Sub initialize()
        Try
            ' DirectCast throws InvalidCastException for any other request type, which the outer
            ' handler reports, leaving the labels unfilled.
            Me.gConfig = DirectCast(Me.getRequestObject(), TaskConfiguration)

            '---------------------------------------------------------------------
            ' Prepare UI
            '---------------------------------------------------------------------
            Me.Text = App.getDisplayName() & " - " & "Location validation"

            Me.lbHead.Text = "The target location of task '" & gConfig.Name & "' is not validated!"

            Dim lDriveType As String = ""
            Try
                ' For a target such as E:\Backups the root is E:\; any failure while resolving the
                ' drive type leaves the text empty so the dialog still opens.
                lDriveType = App.DriveType(Path.GetPathRoot(gConfig.TargetPath)).ToString
            Catch exc As Exception
                ' quietly give it a go
            End Try

            Me.lbMessage.Text = "Are you sure you want to trust this location " & vbNewLine & _
                                "and backup your files to this device?" & vbNewLine & vbNewLine & _
                                "Target location: " & gConfig.TargetPath & vbNewLine & _
                                "Target type:       " & lDriveType

            '--------------------------------
            ' Page header
            '--------------------------------
            Me.phHead.setWarnMessage("Location validation required")
        Catch e As Exception
            ' Errors are reported rather than rethrown, so the caller can still show the dialog.
            NotificationManager.NotifyError("LocationValidationDialog", "Could not build dialog properly: " & e.Message, False)
        End Try
    End Sub


    Private Sub LocationValidationDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Opens the help page below the executable's folder; on any failure the user is
            ' pointed to the online documentation instead.
            System.Diagnostics.Process.Start(Application.StartupPath & "\Help\Validation.html", "")
        Catch
            NotificationManager.NotifyError("Location validation", "Sorry, the help file could not be found." & vbNewLine & vbNewLine & _
                                            "Please consult the online documentation at www.vendor.example/products/solnenor/help.html", False)
        End Try
    End Sub
End Class
