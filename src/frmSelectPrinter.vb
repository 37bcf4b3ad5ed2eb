' Offers the installed printers in a combo box, with the system default preselected, and records
' the choice for the caller. Accept writes SelectedPrinter and NoSelectedPrinter and sets
' DialogResult to OK; Cancel sets it to Cancel. PrinterExists is shared, so it can warn about a
' missing printer without creating the form.
Imports System.Drawing.Printing

Public Class frmSelectPrinter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmSelectPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim Matrix As MyMatrix

        '   Fill List Box Matrix
        Dim pd As New System.Drawing.Printing.PrintDocument
        ' A new PrintDocument's settings point at the default printer, so its name is used to find
        ' the matching entry below.
        Dim DefaultPrinter As String = pd.PrinterSettings.PrinterName

        Dim sPrinter As String
        For Each sPrinter In PrinterSettings.InstalledPrinters
            Matrix = New MyMatrix(sPrinter)
            ComboBox1.Items.Add(Matrix)
        Next

        '   Default printer is selected
        For i = 0 To ComboBox1.Items.Count - 1
            Matrix = ComboBox1.Items.Item(i)
            If Matrix.ToString = DefaultPrinter Then
                ComboBox1.SelectedIndex = i
            End If
        Next

        ' With Control held, the dialog accepts the default printer at once.
        If ControlKeyWasPressed Then
            ' The handler ignores its arguments, so Nothing is passed; the form closes while still
            ' in Load.
            btnAccept_Click(Nothing, Nothing)
            Exit Sub
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dialogresult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim Matrix As MyMatrix

        Matrix = ComboBox1.SelectedItem
        If Matrix Is Nothing Then SelectedPrinter = "" Else SelectedPrinter = Matrix.ToString
        If SelectedPrinter.Length = 0 Then
            NoSelectedPrinter = True
        Else
            NoSelectedPrinter = False
        End If
        ' OK is returned even with no selection, so callers must also check NoSelectedPrinter.
        Dialogresult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Shared Function PrinterExists() As Boolean
        Dim sPrinter As String
        For Each sPrinter In PrinterSettings.InstalledPrinters
            ' Returns on the first enumerated printer, so the loop body runs at most once.
            Return True ' printers installed
        Next

        MsgBox("No printer detected", 64, Title)
        Return False

    End Function
End Class
