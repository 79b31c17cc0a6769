' Keeps a small XML marker file in a backup target folder that records a task name, a validation
' ID and the target path, so a later check can tell whether that folder was approved before. save
' writes the three values as CDATA elements under a Validation root and marks the file hidden and
' system. load reads the same file back and overwrites the in-memory values with what it finds.
' Both build the file path as TargetPath followed by App.getValidationName(Name), so Name and
' TargetPath have to be set before either call.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Xml

Public Class LocationValidation


    ''' <summary>
    ''' Holds the document last built by save or read by load; save replaces it with a fresh
    ''' instance every time.
    ''' </summary>
    Private gXmlValidation As New XmlDocument
    ''' <summary>
    ''' True only after load has read all three elements; save never changes it.
    ''' </summary>
    Private gLoaded As Boolean = False

    Private gName As String = ""
    Private gValidationId As String = ""
    Private gTargetPath As String = ""
    Private gValidationFile As String = ""

    Sub New()

    End Sub

    ReadOnly Property loaded() As Boolean
        Get
            Return Me.gLoaded
        End Get
    End Property

    Property Name() As String
        Get
            Return Me.gName
        End Get
        Set(ByVal Value As String)
            Me.gName = Value
        End Set
    End Property

    Property ValidationId() As String
        Get
            Return Me.gValidationId
        End Get
        Set(ByVal Value As String)
            Me.gValidationId = Value
        End Set
    End Property

    Property TargetPath() As String
        Get
            Return Me.gTargetPath
        End Get
        Set(ByVal Value As String)
            Me.gTargetPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False and logs through ErrorHandler instead of throwing when any step fails,
    ''' including directory creation and attribute changes. The marker path is a plain string
    ''' concatenation, so TargetPath has to end in a separator unless the returned name starts with
    ''' one.
    ''' </summary>
    Public Function save() As Boolean
        Try
            If Not Directory.Exists(gTargetPath) Then
                Directory.CreateDirectory(gTargetPath)
            End If

            Me.gValidationFile = App.getValidationName(Me.gName)
            Dim lVisibility As FileAttribute

            ' Starting from an empty document keeps each save to exactly one Validation root,
            ' whatever load left in the old one.
            gXmlValidation = New XmlDocument

            Dim lRootNode As XmlElement

            Dim lElemName As XmlElement
            Dim lCDataNodeName As XmlCDataSection

            Dim lElemId As XmlElement
            Dim lCDataNodeId As XmlCDataSection

            Dim lElemTargetPath As XmlElement
            Dim lCDataNodeTargetPath As XmlCDataSection

            lRootNode = Me.gXmlValidation.CreateElement("Validation")

            lElemName = Me.gXmlValidation.CreateElement("Name")
            ' CDATA writes the values without entity escaping, so characters such as & or < in a
            ' name or path appear as typed.
            lCDataNodeName = Me.gXmlValidation.CreateCDataSection(Me.gName)
            lElemName.AppendChild(lCDataNodeName)

            lRootNode.AppendChild(lElemName)

            lElemId = Me.gXmlValidation.CreateElement("ValidationId")
            lCDataNodeId = Me.gXmlValidation.CreateCDataSection(Me.gValidationId)
            lElemId.AppendChild(lCDataNodeId)             'Lets CDataNode be in Element

            lRootNode.AppendChild(lElemId)

            lElemTargetPath = Me.gXmlValidation.CreateElement("Target")
            lCDataNodeTargetPath = Me.gXmlValidation.CreateCDataSection(Me.gTargetPath)
            lElemTargetPath.AppendChild(lCDataNodeTargetPath)             'Lets CDataNode be in Element

            lRootNode.AppendChild(lElemTargetPath)


            Me.gXmlValidation.AppendChild(lRootNode)

            ' A marker saved before is hidden and system, which Windows refuses to overwrite.
            If IO.File.Exists(Me.gTargetPath & App.getValidationName(Me.gName)) Then SetAttr(Me.gTargetPath & App.getValidationName(Me.gName), FileAttribute.Normal)
            Me.gXmlValidation.Save(Me.gTargetPath & App.getValidationName(Me.gName))
            ' The hidden and system flags are OR-ed onto the attributes the saved file already
            ' has, so any other flags are kept.
            lVisibility = GetAttr(Me.gTargetPath & App.getValidationName(Me.gName))
            SetAttr(Me.gTargetPath & App.getValidationName(Me.gName), lVisibility Or FileAttribute.Hidden Or FileAttribute.System)

            Return True
        Catch exc As Exception
            ErrorHandler.GetInstance().LogEvent(Me.gName, "Target location could not be validated: " & exc.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the file exists, parses, and has Name, ValidationId and Target
    ''' elements. A missing file gives False with no notification, while parse or element errors are
    ''' reported through NotificationManager.
    ''' </summary>
    Public Function load() As Boolean
        Dim lok As Boolean

        If IO.File.Exists(Me.gTargetPath & App.getValidationName(Me.gName)) Then
            Try
                ' Cleared first so a failed reload never leaves an earlier success flag standing.
                Me.gLoaded = False
                ' With no resolver, external references such as a DTD are not fetched while
                ' parsing.
                Me.gXmlValidation.XmlResolver = Nothing
                Me.gXmlValidation.Load(Me.gTargetPath & App.getValidationName(Me.gName))

                '-----------------------------------------------------------------------------------------------------------------
                ' Test if XML can be decoded successfully
                '-----------------------------------------------------------------------------------------------------------------
                Try
                    ' A missing element makes the (0) lookup return Nothing, and reading InnerText
                    ' then throws, which lands in the corrupt-file branch. The stored values
                    ' replace those the caller set, so a caller comparing ValidationId afterwards
                    ' sees the one from the file.
                    Me.gName = Me.gXmlValidation.GetElementsByTagName("Name")(0).InnerText
                    Me.gValidationId = Me.gXmlValidation.GetElementsByTagName("ValidationId")(0).InnerText
                    Me.gTargetPath = Me.gXmlValidation.GetElementsByTagName("Target")(0).InnerText
                Catch exc As Exception
                    ' Name may already hold the value read from the file when only a later element
                    ' failed.
                    NotificationManager.NotifyError(Me.gName, "Validation file corrupt: " & vbNewLine & exc.Message, False)
                    Me.gLoaded = False
                    Return False
                End Try

                Me.gLoaded = True
                lok = True
            Catch exc As Exception
                NotificationManager.NotifyError(Me.gName, "could not load validation: " & vbNewLine & exc.Message, False)
                Me.gLoaded = False
                lok = False
            End Try
        Else
            Me.gLoaded = False
        End If

        Return lok
    End Function
End Class
