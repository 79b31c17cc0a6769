''' <summary>
''' Keeps two lowercase mask lists, include and exclude, that never share a mask. Each add
''' lowercases the mask, rejects characters the platform forbids in file names (except the wildcards
''' and backslash), and refuses a mask the other list holds. Both lists stay Nothing until reset or
''' the first add of their kind, so the properties can return Nothing and the delete methods throw
''' on a list never created.
''' </summary>
Public Class TaskFilter_Masks
    ''' <summary>
    ''' Both lists start as Nothing and are created by reset or by the first add of their kind; each
    ''' holds lowercase strings, and no string sits in both at once.
    ''' </summary>
    Private gIncludeMasks As ArrayList = Nothing
    Private gExcludeMasks As ArrayList = Nothing

    '-----------------------------------------------------------------------
    ' Function     : reset
    ' Description  : reset the filtermasks
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public Sub reset()
        ' Replaces both lists with new empty ones, so stored masks are dropped while lists handed
        ' out earlier by the properties keep their old contents.
        gIncludeMasks = New ArrayList
        gExcludeMasks = New ArrayList
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : includeMasks
    ' Description  : get the include masks
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public ReadOnly Property includeMasks() As ArrayList
        Get
            ' Returns the live list, or Nothing before reset or any include add; changes made
            ' through it skip the checks in addIncludeMask.
            includeMasks = gIncludeMasks
        End Get
    End Property

    '-----------------------------------------------------------------------
    ' Function     : excludeMasks
    ' Description  : get the exclude masks
    ' Parameters   : 
    '-----------------------------------------------------------------------
    Public ReadOnly Property excludeMasks() As ArrayList
        Get
            excludeMasks = gExcludeMasks
        End Get
    End Property

    '-----------------------------------------------------------------------
    ' Function     : addIncludeMask
    ' Description  : add a mask to the task include list
    ' Parameters   : aWarnOnExists: give error on exists ? 
    '-----------------------------------------------------------------------
    Public Sub addIncludeMask(ByVal aMask As String, ByVal aWarnOnExists As Boolean)
        Dim lAddMask As Boolean = True
        Dim lMask As String
        If gIncludeMasks Is Nothing Then
            gIncludeMasks = New ArrayList
        End If
        ' Lowercasing makes the duplicate checks case-blind: "*.TXT" is stored and compared as
        ' "*.txt".
        lMask = aMask.ToLower()
        If Not isValidFilter(lMask) Then
            Throw New Exception("Mask '" & aMask & "' contains illegal characters")
        End If
        ' A repeat is dropped quietly unless aWarnOnExists is set; for example adding "*.txt"
        ' twice with False leaves one entry and raises nothing.
        If gIncludeMasks.IndexOf(lMask) >= 0 Then
            lAddMask = False
            If aWarnOnExists Then
                Throw New Exception("Mask '" & aMask & "' already exists")
            End If
        End If
        ' A mask held as an exclude always throws, whatever aWarnOnExists says, so the two lists
        ' never overlap.
        If gExcludeMasks IsNot Nothing Then
            If gExcludeMasks.IndexOf(lMask) >= 0 Then
                lAddMask = False
                Throw New Exception("Mask '" & aMask & "' already exists as exclude mask")
            End If
        End If
        If lAddMask Then
            gIncludeMasks.Add(lMask)
        End If
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : delIncludeMask
    ' Description  : delete a include mask
    ' Parameters   : aWarnOnNotFound : raise error when does not exist
    '-----------------------------------------------------------------------
    Public Sub delIncludeMask(ByVal aMask As String, ByVal aWarnOnNotFound As Boolean)
        Dim lMask As String
        ' Throws when no include list exists yet, even with aWarnOnNotFound False; an existing
        ' empty list just skips a missing mask.
        If gIncludeMasks Is Nothing Then
            Throw New Exception("No masks defined yet!")
        End If
        lMask = aMask.ToLower()
        If gIncludeMasks.IndexOf(lMask) >= 0 Then
            gIncludeMasks.Remove(lMask)
        ElseIf aWarnOnNotFound Then
            Throw New Exception("Mask '" & aMask & "' does not exist")
        End If
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : addExcludeMask
    ' Description  : add a mask to the task exclude list
    ' Parameters   : aWarnOnExists : raise error when exists
    '-----------------------------------------------------------------------
    Public Sub addExcludeMask(ByVal aMask As String, ByVal aWarnOnExists As Boolean)
        Dim lAddMask As Boolean = True
        Dim lMask As String
        If gExcludeMasks Is Nothing Then
            gExcludeMasks = New ArrayList
        End If
        ' Same rules as addIncludeMask with the lists swapped: validate, skip or reject a repeat,
        ' and always reject a mask the include list holds.
        lMask = aMask.ToLower()
        If Not isValidFilter(lMask) Then
            Throw New Exception("Mask '" & aMask & "' contains illegal characters")
        End If
        If gExcludeMasks.IndexOf(lMask) >= 0 Then
            lAddMask = False
            If aWarnOnExists Then
                Throw New Exception("Mask '" & aMask & "' already exists")
            End If
        End If
        If gIncludeMasks IsNot Nothing Then
            If gIncludeMasks.IndexOf(lMask) >= 0 Then
                Throw New Exception("Mask '" & aMask & "' already exists as include mask")
            End If
        End If
        If lAddMask Then
            gExcludeMasks.Add(lMask)
        End If
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : delExcludeMask
    ' Description  : delete a exclude mask
    ' Parameters   : aWarnOnNotFound : raise error when does not exist
    '-----------------------------------------------------------------------
    Public Sub delExcludeMask(ByVal aMask As String, ByVal aWarnOnNotFound As Boolean)
        Dim lMask As String
        ' Mirrors delIncludeMask: lookup uses the lowercased mask, and a list never created throws
        ' regardless of the flag.
        If gExcludeMasks Is Nothing Then
            Throw New Exception("No masks defined yet!")
        End If
        lMask = aMask.ToLower()
        If gExcludeMasks.IndexOf(lMask) >= 0 Then
            gExcludeMasks.Remove(lMask)
        ElseIf aWarnOnNotFound Then
            Throw New Exception("Mask '" & aMask & "' does not exist")
        End If
    End Sub

    '-----------------------------------------------------------------------
    ' Function     : isValidFilter
    ' Description  : check if the given filter is allowed
    ' Parameters   : filter: the filter to check
    '-----------------------------------------------------------------------
    Private Function isValidFilter(ByVal filter As String) As Boolean
        ' Walks the platform's invalid file-name characters but lets "*", "?" and "\" through, as
        ' masks use them as wildcards and separators; any other listed character in the mask fails
        ' it.
        For Each ch As Char In IO.Path.GetInvalidFileNameChars()
            ' InStr gives a 1-based position, so a value above zero means the character occurs in
            ' the mask.
            If ch <> "*" And ch <> "?" And ch <> "\" And InStr(filter, ch, CompareMethod.Text) > 0 Then
                Return False
            End If
        Next
        Return True
    End Function
End Class
