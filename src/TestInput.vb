' Shared validation and cleanup helpers for user input. Regex and IndexOf tests report whether a
' string fits a format or holds a forbidden character, and Replace-based functions strip
' parentheses, commas, quotes and similar fragments. The team-name and duplicate-resource checks
' scan the shared myperson and mypersonDatabase arrays, comparing case-insensitively. Their
' overloads that take an index skip that entry, so a record being edited is not matched against
' itself. The blank checks and the Iterate subs show a message box and move focus to the offending
' control. The Iterate subs also set Globals.InvalidCharacter to True and never clear it.
Imports System.Text.RegularExpressions

Public Class TestInput

    Public Shared Function IsNotRadioFrequency(ByVal str As String) As Boolean
        ' Matches one to four digits, a dot, then one to four digits anywhere in the string, so
        ' "123.45" or "at 1.2 now" give False and "12345" gives True.
        Dim PatternToMatch As String = "(\b\d{1,4}\.\d{1,4})\b"
        ' An empty string counts as a valid frequency here and returns False.
        If str.Length = 0 Then Return False
        Dim myTestExpress As New Regex(PatternToMatch)
        If Not (myTestExpress.IsMatch(str)) Then Return True
        Return False
    End Function

    Public Shared Function IsNotUniqueTeamName(ByVal str As String) As Boolean
        Dim i As Integer
        ' Walks the whole array by its Length, checks only team entries, and compares names after
        ' a digit-only suffix such as " (3)" is stripped.
        For i = 0 To myperson.Length - 1
            If myperson(i).IsTeam Then
                If RemoveParentheses(myperson(i).Name).ToLower = str.ToLower Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Public Shared Function IsNotUniqueTeamName(ByVal str As String, ByVal resourcenumber As Integer) As Boolean
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            ' Skips the entry at resourcenumber, so renaming a team to its own current name is not
            ' reported as a clash.
            If i <> resourcenumber Then
                If myperson(i).IsTeam Then
                    If RemoveParentheses(myperson(i).Name).ToLower = str.ToLower Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

    Public Shared Function IsBlankTextBox(ByVal txtbx As TextBox, ByVal Message As String) As Boolean

        If txtbx.Text.Length = 0 Then
            ' Style 64 shows the information icon; the caller gets True and focus is already on
            ' the empty box.
            MsgBox(Message, 64, Title)
            txtbx.Focus()
            Return True
        Else
            Return False
        End If

    End Function

    Public Shared Function IsBlankTextCBO(ByVal cbobx As ComboBox, ByVal Message As String) As Boolean

        If cbobx.Text.Length = 0 Then
            MsgBox(Message, 64, Title)
            cbobx.Focus()
            Return True
        Else
            Return False
        End If

    End Function

    Public Shared Function RemoveParentheses(ByVal TeamName As String) As String

        ' Removes a space followed by parentheses holding only digits (or nothing): "Team (12)"
        ' becomes "Team", but "Team (A)" and "Team(12)" stay unchanged.
        Dim PatternToMatch As String = "\ \(\d*\)"
        Return Regex.Replace(TeamName, PatternToMatch, "")

    End Function

    Public Shared Function RemoveParenthesesNew(ByVal TeamName As String) As String

        Dim TeamNameNew As String = TeamName
        ' Keeps the text inside the brackets: "Team (12)" becomes "Team 12".
        TeamNameNew = TeamNameNew.Replace("(", "")
        TeamNameNew = TeamNameNew.Replace(")", "")
        Return TeamNameNew

    End Function

    Public Shared Function RemoveFromParenthesesOn(ByVal TeamName As String) As String

        Dim pos As Integer = 0
        pos = TeamName.IndexOf("("c, pos)
        If pos = -1 Then
            Return TeamName
        Else
            ' The character just before "(" is always dropped, so "Alpha (B)" gives "Alpha" but
            ' "Alpha(B)" gives "Alph". A "(" at index 0 makes the length -1, and Substring throws.
            Dim myString As String = TeamName.Substring(0, pos - 1)
            myString = myString.Trim()
            Return myString
        End If

    End Function

    Public Shared Function ExtractFromParenthesesOn(ByVal TeamName As String, ByRef Person As String) As String


        Dim pos As Integer = 0
        Dim myString As String = ""
        pos = TeamName.IndexOf("("c, pos)
        If pos = -1 Then
            Person = ""
            Return TeamName
        Else
            myString = TeamName.Substring(0, pos - 1)
            myString = myString.Trim()
            ' Person keeps everything from "(" on, brackets included: "Alpha (Smith)" returns
            ' "Alpha" with Person set to "(Smith)".
            Person = TeamName.Substring(pos)
            Person = Person.Trim()
            Return myString
        End If

    End Function

    Public Shared Function AnyParenthesesInString(ByVal TeamName As String) As Boolean
        ' Matches "(", ")" or the file separator; the backslash escapes the separator's first
        ' character so that punctuation is taken literally.
        Dim PatternToMatch As String = "\(|\)|\" + Globals.FileSeperator
        If TeamName.Length = 0 Then Return False

        Dim myTestExpress As New Regex(PatternToMatch)
        If (myTestExpress.IsMatch(TeamName)) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function AnyDoubleCommasInString(ByVal str As String) As Boolean
        Dim PatternToMatch As String = "\,\,"
        If str.Length = 0 Then Return False

        Dim myTestExpress As New Regex(PatternToMatch)
        If (myTestExpress.IsMatch(str)) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function RemoveColor(ByVal ColorName As String) As String

        ' Turns the text of a Color such as "Color [Red]" into "Red"; every "]" in the string is
        ' removed as well.
        Dim PatternToMatch1 As String = "Color \["
        Dim PatternToMatch2 As String = "\]"
        Dim mystring As String = Regex.Replace(ColorName, PatternToMatch1, "")
        Return Regex.Replace(mystring, PatternToMatch2, "")

    End Function

    Public Shared Function RemoveComma(ByVal TeamName As String) As String

        Dim PatternToMatch As String = "\,"
        Return Regex.Replace(TeamName, PatternToMatch, "")

    End Function

    Public Shared Function RemoveQuotes(ByVal Name As String) As String

        ' Chr(34) is the double-quote character, so every double quote is removed.
        Dim PatternToMatch As String = "\" + chr(34)
        Return Regex.Replace(Name, PatternToMatch, "")

    End Function

    Public Shared Function RemoveAllRepeatedCommas(ByVal TeamName As String) As String

        Dim PatternToMatch As String = "\,\,"
        ' Replace makes one pass over non-overlapping pairs, so ",,," becomes ",," and ",,,,"
        ' becomes ",,"; longer runs need repeated calls.
        Return Regex.Replace(TeamName, PatternToMatch, ",")

    End Function

    Public Shared Function RemoveExtension(ByVal FileName As String, ByVal FileExtension As String) As String

        ' The extension is inserted as a regex and every occurrence followed by a word boundary is
        ' removed: "data.txt.bak" with "txt" gives "data.bak".
        Dim PatternToMatch As String = "\." + FileExtension + "\b"
        Return Regex.Replace(FileName, PatternToMatch, "")

    End Function

    Public Shared Function RemoveAmpersand(ByVal TeamName As String) As String

        Dim PatternToMatch As String = "\&"
        Return Regex.Replace(TeamName, PatternToMatch, "")

    End Function
    Public Shared Function RemoveString(ByVal Bigstring As String, ByVal StringToRemove As String) As String

        ' StringToRemove is used as a regex pattern, so characters such as "." or "(" keep their
        ' regex meaning.
        Dim PatternToMatch As String = StringToRemove
        If Bigstring Is Nothing Then Return ""
        If Bigstring.Length = 0 Then Return ""

        Return Regex.Replace(Bigstring, PatternToMatch, "")

    End Function

    ''' <summary>
    ''' Depth-first walk over every nested control. Return ends only the current level, so an
    ''' enclosing call keeps checking its remaining controls.
    ''' </summary>
    Public Shared Sub IterateTextBox(ByVal ParentControl As Control)

        Dim childControls As Control
        Dim txtbx As TextBox
        txtbx = New TextBox
        For Each childControls In ParentControl.Controls
            If TypeOf childControls Is TextBox Then
                txtbx = CType(childControls, TextBox)
                If Not CheckValidCharacters(txtbx.Text) Then
                    MsgBox("Invalid character " + Globals.FileSeperator, 48, Title)
                    txtbx.Focus()
                    ' Only ever set to True here.
                    Globals.InvalidCharacter = True
                    Return
                End If
            End If
            ' Recurses into any container with children, including a TextBox that has child
            ' controls.
            If childControls.Controls.Count > 0 Then
                IterateTextBox(childControls)
            End If
        Next childControls

        Return

    End Sub

    Public Shared Sub IterateComboBox(ByVal ParentControl As Control)

        Dim childControls As Control
        Dim cbobx As ComboBox
        cbobx = New ComboBox
        Dim txt As String

        For Each childControls In ParentControl.Controls
            If TypeOf childControls Is ComboBox Then
                cbobx = CType(childControls, ComboBox)
                txt = cbobx.Text
                ' The check runs on the displayed Text, so a typed value is checked as well as a
                ' selected item.
                If Not CheckValidCharacters(txt) Then
                    MsgBox("Invalid character " + Globals.FileSeperator, 48, Title)
                    cbobx.Focus()
                    Globals.InvalidCharacter = True
                    Return
                End If
            End If
            If childControls.Controls.Count > 0 Then
                IterateComboBox(childControls)
            End If
        Next childControls

        Return

    End Sub
    Public Shared Function CheckValidCharacters(ByVal txt As String) As Boolean
        Dim pos As Integer = 0
        ' Returns False as soon as the separator appears anywhere; an empty string returns True.
        pos = txt.IndexOf(Globals.FileSeperator, pos)
        If pos <> -1 Then
            Return False
        End If
        Return True
    End Function

    Public Shared Function CheckValidCharactersInComment(ByVal txt As String) As Boolean
        Dim pos As Integer = 0
        ' Same test as CheckValidCharacters but for the comment separator.
        pos = txt.IndexOf(Globals.CommentSeperator, pos)
        If pos <> -1 Then
            Return False
        End If
        Return True
    End Function

    Public Shared Function IsDuplicateResource(ByVal Name1 As String, ByVal FirstName1 As String, ByVal Agency1 As String, _
                                               ByVal Name2 As String, ByVal FirstName2 As String, ByVal Agency2 As String) As Boolean

        ' All three fields must match after ToLower, so "Smith","Ann","X" equals
        ' "SMITH","ann","x".
        If Name1.ToLower = Name2.ToLower Then
            If FirstName1.ToLower = FirstName2.ToLower Then
                If Agency1.ToLower = Agency2.ToLower Then
                    Return True
                End If
            End If
        End If
        Return False

    End Function

    Public Shared Function CheckForDulpicateResourcesInDatabase(ByVal Name1 As String, ByVal FirstName1 As String, ByVal Agency1 As String, ByVal KindOfresource1 As String) As Boolean

        Dim i As Integer
        ' Scans only the first NumberOfDatabaseResources entries of mypersonDatabase and stops at
        ' the first match.
        For i = 0 To NumberOfDatabaseResources - 1
            If IsDuplicateResource(Name1, FirstName1, Agency1, mypersonDatabase(i).Name, mypersonDatabase(i).FirstName, mypersonDatabase(i).Agency) Then
                Return True
            End If
        Next
        Return False

    End Function

    Public Shared Function CheckForDulpicateResourcesInDatabase(ByVal mDatabaseNumber As Integer, ByVal Name1 As String, ByVal FirstName1 As String, ByVal Agency1 As String, ByVal KindOfresource1 As String) As Boolean

        Dim i As Integer
        For i = 0 To NumberOfDatabaseResources - 1
            ' Skips mDatabaseNumber, so an edited database record is not counted as its own
            ' duplicate.
            If i <> mDatabaseNumber Then
                If IsDuplicateResource(Name1, FirstName1, Agency1, mypersonDatabase(i).Name, mypersonDatabase(i).FirstName, mypersonDatabase(i).Agency) Then
                    Return True
                End If
            End If
        Next
        Return False

    End Function

    Public Shared Function GetResourcesNumberFromDatabase(ByVal Name1 As String, ByVal FirstName1 As String, ByVal Agency1 As String, ByVal KindOfresource1 As String) As Integer

        Dim i As Integer
        For i = 0 To NumberOfDatabaseResources - 1
            ' Returns the index of the first match, or -1 when none of the counted entries
            ' matches.
            If IsDuplicateResource(Name1, FirstName1, Agency1, mypersonDatabase(i).Name, mypersonDatabase(i).FirstName, mypersonDatabase(i).Agency) Then
                Return i
            End If
        Next
        Return -1

    End Function

    Public Shared Function CheckForDulpicateResourcesInOperation(ByVal Name1 As String, ByVal FirstName1 As String, ByVal Agency1 As String, ByVal KindOfresource1 As String) As Boolean

        Dim i As Integer
        ' Same test against the operation list myperson, bounded by NumberOfResources.
        For i = 0 To NumberOfResources - 1
            If IsDuplicateResource(Name1, FirstName1, Agency1, myperson(i).Name, myperson(i).FirstName, myperson(i).Agency) Then
                Return True
            End If
        Next
        Return False

    End Function

    Public Shared Function IsNumber(ByVal strNumber As String) As Boolean

        Dim pattern As String = "^([-]|[.]|[-.]|[0-9])[0-9]*[.]*[0-9]+$"
        Dim pattern2 As String = "^[-]?[0-9]+$"
        Dim pattern3 As String = "[0-9]*[.][0-9]*[.][0-9]*"
        Dim pattern4 As String = "[0-9]*[-][0-9]*[-][0-9]*"
        ' Any character other than a digit, "." or "-" rejects the input outright.
        Dim pattern5 As String = "[^0-9.-]"
        Dim myTestExpress3 As New Regex(pattern5)
        Dim myTestExpress As New Regex("(" + pattern + ")|(" + pattern2 + ")")
        Dim myTestExpress2 As New Regex(pattern3)
        Dim myTestExpress4 As New Regex(pattern4)

        ' A second "." ("1.2.3") or a second "-" rejects it as well; these tests run before the
        ' format test.
        If Not myTestExpress3.IsMatch(strNumber) And Not myTestExpress2.IsMatch(strNumber) And Not myTestExpress4.IsMatch(strNumber) Then
            ' The first alternative needs at least two characters ending in a digit, so "-3.5" and
            ' ".5" pass, while "3." and "5-3" fail. The second alternative covers plain integers
            ' such as "5" or "-7". An empty string matches neither and gives False.
            If myTestExpress.IsMatch(strNumber) Then
                Return True
            End If
        End If

        Return False
    End Function

    Public Shared Function IsWholeNumber(ByVal strNumber As String) As Boolean

        Dim pattern As String = "[^0-9]"
        Dim myTestExpress As New Regex(pattern)

        ' True when no non-digit is present, so "12" passes, "-1" fails, and an empty string
        ' passes.
        If Not myTestExpress.IsMatch(strNumber) Then
            Return True
        End If

        Return False
    End Function

    Public Shared Function StringDoesNotContain(ByVal Bigstring As String, ByVal Smallstring As String) As Boolean

        Dim pos As Integer = 0
        ' An empty Smallstring is found at index 0, so the result is False.
        pos = Bigstring.IndexOf(Smallstring)
        If pos = -1 Then
            Return True
        End If

        Return False
    End Function

End Class
