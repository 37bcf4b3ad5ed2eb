''' <summary>
''' Checks an import file held as an ArrayList of lines. Index 0 is the header and data starts at
''' index 1. Line numbers in messages are index + 1.
''' </summary>
Public Class TestImport


    ''' <summary>
    ''' An empty list throws on ar(0).
    ''' </summary>
    Public Shared Function CorrectNumberOfFields(ByVal ar As ArrayList) As Boolean
        'return true if the number of fields in the first row of the input file is correct

        Dim strFirstRow As String
        Dim strTitleName As String
        'The correct file should have the names of reserved fields as a title row.

        strFirstRow = CStr(ar(0)).Replace(vbTab, ",").Replace(" ", "").ToLower

        strTitleName = Join(ResourceTitles, ",")

        strTitleName = strTitleName.Replace(" ", "")
        strTitleName = strTitleName.ToLower

        If strTitleName = strFirstRow Then Return True

        MsgBox("The first line should contain the names of the fields", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
        Return False

    End Function

    ''' <summary>
    ''' n tabs give n + 1 fields; an empty string gives 1.
    ''' </summary>
    Public Shared Function CountFields(ByVal str As String) As Integer

        Dim DatabaseRecord() As String = Nothing
        DatabaseRecord = str.Split(ChrW(9))

        Return DatabaseRecord.Length

    End Function

    ''' <summary>
    ''' Starts at index 1, so the header is never checked.
    ''' </summary>
    Public Shared Function NoSeparators(ByVal ar As ArrayList) As Boolean
        'return false if any separator is found in the input array

        For i As Integer = 1 To ar.Count - 1
            If SeparatorExists(CStr(ar(i))) Then
                MsgBox("The character | appears in line " & CStr(i + 1), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            End If
        Next

        Return True

    End Function

    Public Shared Function SeparatorExists(ByVal str As String) As Boolean
        'return TRUE if a fileseperator |  is found in the string
        Dim intsep As Integer
        intsep = 0

        intsep = str.IndexOf(FileSeperator, intsep)

        If intsep <> -1 Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Changes ar in place and returns the same list, leaving the header untouched. It must run
    ''' after NoSeparators, because afterwards every data line contains the separator. For example,
    ''' "a&lt;tab&gt;b" becomes "a", separator, "b", separator.
    ''' </summary>
    Public Shared Function ReplaceTabs(ByVal ar As ArrayList) As ArrayList
        'return ar with each instance of tab replaced with the file seperator
        'it also adds a file seperator to the end of each line. This makes it so that its easier to check 
        'that every line has the correct number of fields

        For i As Integer = 1 To ar.Count - 1

            ar(i) = CStr(ar(i)).Replace(vbTab, FileSeperator) & FileSeperator

        Next

        Return ar

    End Function

    Public Shared Function InputOK(ByVal ar As ArrayList) As Boolean
        'check each input line to make sure the fields contain the appropriate information
        'if the input is filled with the appropriate information then each input line is converted to be placed
        'in the array of output.

        For i As Integer = 1 To ar.Count - 1
            'make a T-Card input string from each line. 
            If Not SplitImportRecordOK(CStr(ar(i)), (i + 1)) Then Return False

        Next

        Return True

    End Function

    ''' <summary>
    ''' Checks one converted line and, if valid, stores the database string at ExportArray(line -
    ''' 1), the same index the line has in ar.
    ''' </summary>
    Public Shared Function SplitImportRecordOK(ByVal str As String, ByVal line As Integer) As Boolean

        Dim strlastname As String
        Dim strfirstname As String
        Dim stragency As String
        Dim strkind As String
        Dim strRadioFrequencyReceive As String
        Dim strRadioFrequencyTransmit As String
        Dim strChannelName As String
        Dim strTone As String
        Dim strMobilePhoneNumber As String
        Dim strskills As String
        Dim strqualifications As String
        Dim strcomments As String
        Dim strphone As String
        Dim straddtoexport As String
        Dim stractive As String
        Dim strOutputString As String
        Dim DatabaseRecord() As String = Nothing

        Try
            DatabaseRecord = str.Split(CChar(FileSeperator))

            ' After ReplaceTabs, n fields split into n + 1 pieces. A line of 14 fields therefore
            ' passes, and its field 14 reads as empty. Pieces beyond index 14 are ignored.
            If DatabaseRecord.Length < 15 Then
                MsgBox("Some fields are missing on line " & CStr(line), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            End If

            For j As Integer = 0 To DatabaseRecord.Length - 1

                If DatabaseRecord(j) Is Nothing Then DatabaseRecord(j) = ""
                ' Trimmed first, so a field of only spaces counts as blank.
                DatabaseRecord(j) = DatabaseRecord(j).Trim

                Select Case j

                    Case 0 'last name
                        strlastname = DatabaseRecord(j)
                    Case 1 'first name
                        strfirstname = DatabaseRecord(j)
                    Case 2 'agency
                        stragency = DatabaseRecord(j)
                    Case 3 'kind
                        strkind = DatabaseRecord(j)
                    Case 4 'RadioFrequencyReceive
                        strRadioFrequencyReceive = DatabaseRecord(j)
                    Case 5 'RadioFrequencyTransmit
                        strRadioFrequencyTransmit = DatabaseRecord(j)
                    Case 6 'ChannelName
                        strChannelName = DatabaseRecord(j)
                    Case 7 'Tone
                        strTone = DatabaseRecord(j)
                    Case 8 'MobilePhoneNumber
                        strMobilePhoneNumber = DatabaseRecord(j)
                    Case 9  'skills and equipment
                        strskills = DatabaseRecord(j)
                    Case 10 'qualifications
                        strqualifications = DatabaseRecord(j)
                    Case 11 'comments
                        strcomments = DatabaseRecord(j)
                    Case 12 'phone
                        strphone = DatabaseRecord(j)
                    Case 13 'active/inactive
                        stractive = DatabaseRecord(j)
                    Case 14 'add to export resources
                        straddtoexport = DatabaseRecord(j)
                End Select

            Next

            'check to see if fields are correctly filled
            'last name, agency, kind  must be filled out. The rest of the fields, if filled out 
            'must conform to required input.

            If strlastname.Length = 0 Then
                MsgBox("Name on line " & CStr(line) & " is blank", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            End If


            If stragency.Length = 0 Then
                MsgBox("Agency on line " & CStr(line) & " is blank", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            End If


            If strkind.Length = 0 Then
                MsgBox("Kind Of Resource on line " & CStr(line) & " is blank", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            End If

            ' Any case of True or False is accepted. CBool below relies on this check.
            If Not (stractive.ToLower = "True".ToLower Or stractive.ToLower = "False".ToLower) Then
                MsgBox("Active on line " & CStr(line) & " is incorrect. Should be True or False.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            End If

            'make an output string - replace the kind of resource with the index of the kind available in the operation.
            For k As Integer = 0 To ResourceName.Length - 1
                If ResourceName(k) = strkind Then
                    strOutputString = MakeResourceStringForDataBase(strlastname, strfirstname, stragency, strkind, strRadioFrequencyReceive, strRadioFrequencyTransmit, _
                        strChannelName, strTone, strMobilePhoneNumber, strskills, strqualifications, strcomments, _
                        strphone, CBool(stractive), straddtoexport)

                    ExportArray(line - 1) = RemoveQuotes(strOutputString)

                    Return True
                End If
            Next

            MsgBox("Kind of Resource on line " & CStr(line) & " is incorrect", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
            Return False

        Catch exc As Exception
            ' Any exception becomes a message, and the line counts as invalid.
            MsgBox(exc.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
            Return False
        End Try

    End Function

End Class
