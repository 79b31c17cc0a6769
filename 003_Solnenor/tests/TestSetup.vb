Imports System.Reflection

''' <summary>
''' Answers the message boxes the program shows while it lives, as a user would, and keeps their text.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly gAnswer As DialogResult
    Private gStop As Boolean

    Public Sub New(ByVal aAnswer As DialogResult)
        gAnswer = aAnswer
        Dim lThread As New Threading.Thread(AddressOf watch)
        lThread.IsBackground = True
        lThread.Start()
    End Sub

    Private Sub watch()
        While Not gStop
            Try
                For Each lForm As Form In Application.OpenForms
                    If lForm.GetType.Name = "MessageBoxForm" AndAlso lForm.Visible AndAlso lForm.IsHandleCreated AndAlso lForm.Tag Is Nothing Then
                        lForm.Tag = Me
                        Dim lText As String = lForm.Text
                        For Each lField As FieldInfo In lForm.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                            If lField.FieldType Is GetType(String) Then lText &= "|" & CStr(lField.GetValue(lForm))
                        Next
                        SyncLock Texts
                            Texts.Add(lText)
                        End SyncLock
                        lForm.BeginInvoke(New MethodInvoker(Sub() lForm.DialogResult = gAnswer))
                        Exit For
                    End If
                Next
            Catch ex As InvalidOperationException
                ' the list of open forms changed while it was read; look again (a box is marked
                ' answered only once it has the handle that BeginInvoke needs)
            End Try
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>The texts of all boxes answered so far, once at least aCount were shown.</summary>
    Public Function WaitFor(ByVal aCount As Integer, Optional ByVal aSeconds As Integer = 30) As String
        Dim lEnd As DateTime = Now.AddSeconds(aSeconds)
        While Now < lEnd
            SyncLock Texts
                If Texts.Count >= aCount Then Return String.Join(vbLf, Texts)
            End SyncLock
            Threading.Thread.Sleep(50)
        End While
        Return String.Join(vbLf, Texts)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        gStop = True
    End Sub
End Class

Friend Module TestHost
    Private gDone As Boolean

    ''' <summary>
    ''' Runs the host-setup step (stubs/HostSetup) in the test domain, as the start command runs it before
    ''' the program. Executing it also gives the domain an entry assembly, as a started program has.
    ''' </summary>
    Public Sub setUp()
        If gDone Then Exit Sub
        AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HostSetup.exe"))
        gDone = True
    End Sub

    ''' <summary>Runs aAction with every web request going to a port where nothing listens.</summary>
    Public Sub throughDeadProxy(ByVal aAction As Action)
        Dim lProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            aAction()
        Finally
            Net.WebRequest.DefaultWebProxy = lProxy
        End Try
    End Sub

    ''' <summary>Pumps messages until aCondition holds or aSeconds pass; returns aCondition.</summary>
    Public Function waitFor(ByVal aCondition As Func(Of Boolean), Optional ByVal aSeconds As Integer = 20) As Boolean
        Dim lEnd As DateTime = Now.AddSeconds(aSeconds)
        While Not aCondition() And Now < lEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return aCondition()
    End Function
End Module
