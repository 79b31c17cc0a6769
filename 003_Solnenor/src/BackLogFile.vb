''' <summary>
''' One file that is not backed up yet. Each entry is an XML file in App.getBackLogPath(task), named
''' by the hash of the source path, so a second failure for the same file lands in the same entry
''' and only adds a reason.
''' </summary>
Public Class BackLogFile
    Public backloggedFile As String = ""
    Public oldFile As String = ""
    Public action As FileProperties.BackupAction = FileProperties.BackupAction.Update
    ''' <summary>
    ''' Newest first, each with its time, separated by vbCr.
    ''' </summary>
    Public reasons As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The file name of the entry for aPath, e.g. "3F2A...C1.bkl".
    ''' </summary>
    Public Shared Function getHash(ByVal aPath As String) As String
        Return App.generateHash(aPath) & App.getBackLogFilter.TrimStart("*"c)
    End Function

    ''' <summary>
    ''' aKey is the entry's file name or its full path; Path.Combine keeps a full path as it is.
    ''' Returns False when the entry is missing or cannot be read.
    ''' </summary>
    Public Function loadBackLogByHash(ByVal aTaskName As String, ByVal aKey As String) As Boolean
        Try
            Dim lXmlBackLog As New Xml.XmlDocument
            lXmlBackLog.XmlResolver = Nothing
            lXmlBackLog.Load(IO.Path.Combine(App.getBackLogPath(aTaskName), aKey))
            backloggedFile = lXmlBackLog.GetElementsByTagName("File")(0).InnerText
            oldFile = lXmlBackLog.GetElementsByTagName("OldFile")(0).InnerText
            action = CType([Enum].Parse(GetType(FileProperties.BackupAction), lXmlBackLog.GetElementsByTagName("Action")(0).InnerText), FileProperties.BackupAction)
            ' Each reason is its own element, because XML reads a CR inside text back as LF.
            reasons = ""
            For Each lReason As Xml.XmlNode In lXmlBackLog.GetElementsByTagName("Reason")
                reasons &= lReason.InnerText & vbCr
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts aReason with the current time on top of the reasons and writes the entry, creating the
    ''' backlog folder when needed.
    ''' </summary>
    Public Sub save(ByVal aTaskName As String, ByVal aReason As String)
        reasons = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & aReason & vbCr & reasons
        IO.Directory.CreateDirectory(App.getBackLogPath(aTaskName))

        Dim lXmlBackLog As New Xml.XmlDocument
        Dim lRootNode As Xml.XmlElement = lXmlBackLog.CreateElement("BackLog")
        addElement(lXmlBackLog, lRootNode, "File", backloggedFile)
        addElement(lXmlBackLog, lRootNode, "OldFile", oldFile)
        addElement(lXmlBackLog, lRootNode, "Action", action.ToString)
        ' Only the newest 20 are kept, as a replay adds one each time the target is still away.
        Dim lReasons() As String = reasons.Split(New Char() {vbCr}, StringSplitOptions.RemoveEmptyEntries)
        For lIndex As Integer = 0 To Math.Min(lReasons.Length, 20) - 1
            addElement(lXmlBackLog, lRootNode, "Reason", lReasons(lIndex))
        Next
        lXmlBackLog.AppendChild(lRootNode)
        lXmlBackLog.Save(App.getBackLogPath(aTaskName) & getHash(backloggedFile))
    End Sub

    ''' <summary>
    ''' Returns True only when an entry existed, so the caller knows the count changed.
    ''' </summary>
    Public Function delete(ByVal aTaskName As String) As Boolean
        Dim lFile As String = App.getBackLogPath(aTaskName) & getHash(backloggedFile)
        If Not IO.File.Exists(lFile) Then Return False
        IO.File.Delete(lFile)
        Return True
    End Function

    Private Sub addElement(ByVal aXml As Xml.XmlDocument, ByVal aRoot As Xml.XmlElement, ByVal aName As String, ByVal aValue As String)
        Dim lElement As Xml.XmlElement = aXml.CreateElement(aName)
        ' CDATA keeps paths with characters such as & unescaped, as in LocationValidation.
        lElement.AppendChild(aXml.CreateCDataSection(aValue))
        aRoot.AppendChild(lElement)
    End Sub
End Class
