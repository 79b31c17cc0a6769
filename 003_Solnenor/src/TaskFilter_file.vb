Option Strict On
Imports System.Text.RegularExpressions

''' <summary>
''' One file mask that prepare turns into a regular expression. match returns 1, -1 or 0.
''' </summary>
Public Class TaskFilter_file
    Private gName As String = Nothing
    Private gRegex As Regex = Nothing
    Private gRegex2 As Regex = Nothing
    Private gPathSeperator As String = Nothing
    Private gInclude As Boolean = True
    Private gMask As Integer = 0
    Private gDefault As Boolean = False

#Region "constructors"
    Public Sub New(ByVal aName As String)
        gName = aName
    End Sub
#End Region

    Public Property isDefault() As Boolean
        Get
            isDefault = gDefault
        End Get
        Set(ByVal aDefault As Boolean)
            gDefault = aDefault
        End Set
    End Property

    Public Property pathSeperator() As String
        Get
            pathSeperator = gPathSeperator
        End Get
        Set(ByVal aPathSeperator As String)
            gPathSeperator = aPathSeperator
        End Set
    End Property

    'get or set inclusion 
    Public Property include() As Boolean
        Get
            include = gInclude
        End Get
        Set(ByVal thisInclude As Boolean)
            gInclude = thisInclude
            ' On a hit match reports 1 for an include mask and -1 for an exclude mask.
            If thisInclude Then gMask = 1 Else gMask = -1
        End Set
    End Property

    'get or set exclusion 
    Public Property exclude() As Boolean
        Get
            exclude = Not gInclude
        End Get
        Set(ByVal thisExclude As Boolean)
            gInclude = Not thisExclude
            If thisExclude Then gMask = -1 Else gMask = 1
        End Set
    End Property
    'get the mask 
    Public ReadOnly Property mask() As Integer
        Get
            mask = gMask
        End Get
    End Property

    'get or set file mask 
    Public Property name() As String
        Get
            name = gName
        End Get
        Set(ByVal thisName As String)
            gName = thisName
        End Set
    End Property

    '-----------------------------------------------------------------------
    ' Function     : displayName
    ' Description  : get the display name
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Function displayName() As String
        If Me.include = True Then
            displayName = "[+] " & Me.name
        Else
            displayName = "[ - ]" & Me.name
        End If
    End Function

    '-----------------------------------------------------------------------
    ' Function     : prepare
    ' Description  : Prepare the filters
    ' Parameters   : aFullPath: the directory the mask applies to
    '-----------------------------------------------------------------------
    Public Sub prepare(ByVal aFullPath As String)
        ' Default masks skip these checks, so an empty prefix is allowed for them.
        If isDefault = False Then
            If aFullPath Is Nothing Or aFullPath = "" Then
                Throw New Exception("The file path is not set for mask " & name & "!")
            End If
            If gName Is Nothing Or gName = "" Then
                Throw New Exception("The file mask is not set !")
            End If
            If gPathSeperator Is Nothing Then
                Throw New Exception("The Path seperator is not set for mask " & name & "!")
            End If
        End If

        Dim lPath As String = ""
        Dim lFileMask As String
        Dim lPathSeperator As String = ""
        Dim lPattern As String = ""
        Dim lFullPath As String = aFullPath

        If gPathSeperator = "\" Then
            lPathSeperator = "\"
        End If

        ' This is an optional single subfolder: any characters except the separator, then a
        ' backslash.
        lPath = "([\u0000-\uFFFF-[" & lPathSeperator & gPathSeperator & "]]*\\)?"
        lPattern = Regex.Escape(lFullPath) & lPath
        ' "*.*" becomes "*" first so it also matches names without a dot. A backslash in the mask
        ' becomes the separator, every other character stands for itself, and then the escaped
        ' wildcards expand. "*" spans separators, so "*.txt" matches at any depth, and "?" matches
        ' zero or one character.
        lFileMask = Regex.Escape(gName.Replace("*.*", "*").Replace("\", gPathSeperator)).Replace("\*", "[\u0000-\uFFFF]*").Replace("\?", "[\u0000-\uFFFF]?")
        lPath = "^" & lPattern & lFileMask & "$"

        gRegex = New Regex(lPath, RegexOptions.IgnoreCase)

        ' Check for Special Conditions: fName Starts with ( "*\" )
        If gName.StartsWith("*\") Then
            ' For "*\bin" the first pattern needs a folder between the prefix and "bin", so
            ' "C:\d\bin" itself fails. This pattern drops "*\" and the subfolder part to cover
            ' that case.
            lPattern = Regex.Escape(lFullPath)
            lFileMask = Regex.Escape(gName.Substring(2).Replace("*.*", "*").Replace("\", gPathSeperator)).Replace("\*", "[\u0000-\uFFFF]*").Replace("\?", "[\u0000-\uFFFF]?")
            lPath = "^" & lPattern & lFileMask & "$"

            gRegex2 = New Regex(lPath, RegexOptions.IgnoreCase)
        End If

    End Sub

    '-----------------------------------------------------------------------
    ' Function     : match
    ' Description  : match a full path against 
    ' Parameters   : aFullFileName: the file to match
    '-----------------------------------------------------------------------
    Public Function match(ByVal aFullFileName As String) As Integer
        ' gRegex is Nothing until prepare has run.
        If gRegex.IsMatch(aFullFileName) Then
            match = mask
            Exit Function
        End If

        If gRegex2 Is Nothing Then
            match = 0
            Exit Function
        End If

        If gRegex2.IsMatch(aFullFileName) Then
            match = mask
            Exit Function
        End If

        match = 0
    End Function

    Public Overrides Function ToString() As String
        ToString = name
    End Function
End Class
