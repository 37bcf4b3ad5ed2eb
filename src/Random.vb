' Generates random test strings from one shared System.Random generator. GenerateInteger draws a
' number and returns it as text. GenerateID and GeneratePhoneNumber join such digits into fixed
' patterns. GenerateRX picks one entry of a fixed frequency table by a random index.
Option Explicit On
Option Strict On
Public Class Random

    ''' <summary>
    ''' Next excludes the upper bound, so GenerateInteger(1, 10) gives one of "1" to "9" and
    ''' GenerateInteger(0, 10) gives one of "0" to "9". Callers wanting a number must convert the
    ''' text back.
    ''' </summary>
    Public Shared Function GenerateInteger(ByVal start As Integer, ByVal last As Integer) As String
        ' A Static local is created once and kept across calls. All calls then draw from one
        ' generator, rather than making a new generator, seeded from the clock, on each call.
        Static Random As New System.Random
        Return Random.Next(start, last).ToString()

    End Function
    Public Shared Function GenerateID() As String
        'Generates a random three-integer string
        Dim i As Integer
        Dim id As String
        i = 0
        id = Nothing
        ' The loop runs for i = 0, 1, 2, giving three digits from 1 to 9, such as "472".
        ' Concatenating onto Nothing acts as concatenating onto an empty string.
        While i <= 2
            id = id & GenerateInteger(1, 10)
            i = i + 1
        End While
        Return id
    End Function
    Public Shared Function GeneratePhoneNumber() As String
        'Generates a phone number
        'Needed only because of testing
        'strings inserted into face sheets
        'should be more than 29 characters
        'so I can check that boxes are resized.
        Dim i As Integer
        Dim pn As String
        i = 0
        pn = Nothing
        ' The first two groups take three digits from 1 to 9 each. The last group takes four
        ' digits from 0 to 9. This gives a 12-character result such as "512-839-0746".
        Do While i <= 2
            pn = pn & GenerateInteger(1, 10)
            i = i + 1
        Loop
        pn = pn & "-"
        i = 0
        Do While i <= 2
            pn = pn & GenerateInteger(1, 10)
            i = i + 1
        Loop
        pn = pn & "-"
        i = 0
        Do While i <= 3
            pn = pn & GenerateInteger(0, 10)
            i = i + 1
        Loop
        Return pn
    End Function
    Public Shared Function GenerateRX() As String
        'Generates a random RX frequency
        Dim k As String
        Dim frequencies() As String = _
        {"33.040", "37.940", "45.960", "46.040", "47.460", _
        "143.750", "144.910", "148.125", _
        "148.150", "149.5375", "151.625", "154.280", _
        "154.445", "154.570", "154.860", "154.920", "155.040", _
        "155.160", "155.175", "155.205", "155.220", "155.235", _
        "155.250", "155.265", "155.280", "155.295", "155.325", _
        "155.385", _
        "155.475", "155.940", "159.090", "166.300", "451.025", _
        "456.025", "462.200", "462.450", "462.550", _
        "462.650", _
        "462.675", "464.500", "465.625", "480.000"}
        Debug.WriteLine("Number of RX = " & frequencies.Length)
        ' The index runs from 0 to Length - 1, so it always falls inside the array. It comes back
        ' as text, hence the CInt on the next line.
        k = GenerateInteger(0, frequencies.Length)
        Return frequencies(CInt(k))
    End Function

End Class
