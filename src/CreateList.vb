''' <summary>
''' Builds the lists of distinct values that fill the pick lists. Each Remove... call replaces
''' UniqueMembers and NumberInList; callers read both right after the call. Nothing and blank
''' entries are left out, and values keep the order of their first appearance.
''' </summary>
Public Class CreateList

    Public Shared UniqueMembers() As String = New String() {}
    ''' <summary>
    ''' The length of UniqueMembers: 0 when no value was found.
    ''' </summary>
    Public Shared NumberInList As Integer = 0

    ''' <summary>
    ''' Keeps each whole value once, compared exactly.
    ''' </summary>
    Public Shared Sub RemoveUniqueAgencyDuplicates(ByVal list() As String)
        MakeUnique(list, False, False)
    End Sub

    ''' <summary>
    ''' Each entry is a comma separated list: every trimmed item is kept once.
    ''' </summary>
    Public Shared Sub RemoveSkillDuplicates(ByVal list() As String)
        MakeUnique(list, True, False)
    End Sub

    ''' <summary>
    ''' Keeps each channel name once, case ignored; the first spelling seen is kept.
    ''' </summary>
    Public Shared Sub RemoveRFDuplicates(ByVal list() As String)
        MakeUnique(list, False, True)
    End Sub

    Private Shared Sub MakeUnique(ByVal list() As String, ByVal SplitOnCommas As Boolean, ByVal IgnoreCase As Boolean)
        Dim found As New ArrayList
        Dim seen As New Hashtable
        Dim entry As String
        Dim item As String
        If Not list Is Nothing Then
            For Each entry In list
                If Not entry Is Nothing Then
                    Dim items() As String = New String() {entry}
                    If SplitOnCommas Then items = entry.Split(","c)
                    For Each item In items
                        If SplitOnCommas Then item = item.Trim
                        Dim key As String = item
                        If IgnoreCase Then key = item.ToLower
                        If item.Trim.Length > 0 AndAlso Not seen.ContainsKey(key) Then
                            seen.Add(key, Nothing)
                            found.Add(item)
                        End If
                    Next
                End If
            Next
        End If
        UniqueMembers = CType(found.ToArray(GetType(String)), String())
        NumberInList = UniqueMembers.Length
    End Sub

End Class
