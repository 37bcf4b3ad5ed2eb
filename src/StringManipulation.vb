' Offers shared helpers that test with regular expressions whether text is a number of a given
' form, and that strip spaces and tabs. Others reject ampersands with a message or deep-copy an
' object by serializing it. Each number test pairs a pattern of disallowed characters with one or
' more shape patterns, and all of them must agree for a True result.
Imports System.Text.RegularExpressions

Public Class StringManipulation

    Public Shared Function IsPositiveNumber(ByVal strNumber As String) As Boolean
        'return true if string is composed of factor of numbers and a decimal point

        'first look for non-allowed characters
        Dim badCharacters As New Regex("[^0-9.]")

        ' The second alternative is not anchored at the start, so it matches any string ending in
        ' a digit; with the character check this accepts 12 and .5 but rejects 5. and the empty
        ' string.
        Dim badConfiguration As New Regex("^[.][0-9]+$|[0-9]*[.]*[0-9]+$")

        Dim twopeaks As New Regex("[0-9]*[.][0-9]*[.][0-9]*")

        'locates bad characters and bad configuration
        IsPositiveNumber = (Not badCharacters.IsMatch(strNumber)) And (badConfiguration.IsMatch(strNumber)) And (Not twopeaks.IsMatch(strNumber))

    End Function


    Public Shared Function IsNaturalNumber(ByVal strNumber As String) As Boolean

        'first look for non-allowed characters
        Dim badCharacters As New Regex("[^0-9\.]")
        ' The pattern is unanchored and needs only one nonzero digit somewhere: 007 passes, while
        ' 0 and 000 fail.
        Dim goodnumber As New Regex("0*[1-9][0-9]*")

        IsNaturalNumber = (Not badCharacters.IsMatch(strNumber)) And (goodnumber.IsMatch(strNumber))

    End Function

    Public Shared Function StripLeadingSpaces(ByVal text As String) As String
        While text.Length > 0 AndAlso text.Substring(0, 1) = " "
            text = text.Substring(1, text.Length - 1)
        End While

        Return text
    End Function

    Public Shared Function RemoveTabs(ByVal text As String) As String
        text = text.Replace(vbTab, "")
        Return text
    End Function

    Public Shared Function RemoveAllSpaces(ByVal text As String) As String
        text = text.Replace(" ", "")
        Return text
    End Function

    Public Shared Function RemoveLeadingAndTrailingSpaces(ByVal text As String) As String
        Return Trim(text)
    End Function

    Public Shared Function IsWholeNumber(ByVal strNumber As String) As Boolean
        'first look for non-allowed characters
        Dim badCharacters As New Regex("[^0-9]") 'do not allowed negative numbers

        ' An empty string passes, since it holds no disallowed character.
        IsWholeNumber = Not badCharacters.IsMatch(strNumber)
    End Function

    Public Shared Function IsNumber(ByVal strNumber As String) As Boolean
        'look for numbers and allow minus.

        'first look for non-allowed characters
        Dim badCharacters As New Regex("[^0-9.-]")
        Dim goodnumber As Regex
        Dim twopeaks As New Regex("[0-9]*[.][0-9]*[.][0-9]*")
        Dim twodash As New Regex("[0-9]*[-][0-9]*[-][0-9]*")

        Dim decimalpeaks As String = "^([-]|[.]|[-.]|[0-9])[0-9]*[.]*[0-9]+$"
        Dim wholenumber As String = "^[-]?[0-9]+$"

        ' Tracing -3.5: no disallowed character, one dot, one dash, and decimalpeaks matches the
        ' dash, 3, the dot and 5, so it is True. 5-3 fails because its dash comes after the first
        ' character, which neither alternative allows.
        goodnumber = New Regex("(" & decimalpeaks & ")|(" & wholenumber & ")")

        IsNumber = (Not badCharacters.IsMatch(strNumber)) And (Not twopeaks.IsMatch(strNumber)) And _
                   (Not twodash.IsMatch(strNumber)) And (goodnumber.IsMatch(strNumber))

    End Function

    Public Shared Function NoAmpersands(ByVal str As String) As Boolean

        Dim indx As Integer

        indx = 0

        indx = str.IndexOf("&", indx)

        If indx <> -1 Then
            MsgBox("Sorry, you cannot use '&'.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Globals.Title)
            Return False
        End If

        Return True

    End Function


    Public Shared Function DeepClone(ByVal obj As Object) As Object
        Dim ms As New System.IO.MemoryStream()
        Dim cloneObj As Object = Nothing
        Try
            Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            formatter.Serialize(ms, obj)
            ' Serialize leaves the stream at its end, so it is rewound before Deserialize reads
            ' the copy back; the Finally block closes the stream even if either call throws.
            ms.Position = 0
            cloneObj = formatter.Deserialize(ms)
        Finally
            ms.Close()
        End Try
        Return cloneObj
    End Function


End Class
