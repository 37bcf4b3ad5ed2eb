''' <summary>
''' Holds one name string for a list item; combo boxes display an item's ToString, which here
''' returns that name unchanged.
''' </summary>
Public Class MyMatrix
    Private _MatrixName As String
    Public Property MatrixName() As String
        Get
            Return _MatrixName
        End Get
        Set(ByVal Value As String)
            _MatrixName = Value
        End Set
    End Property
    Public Sub New(ByVal MatrixName As String)
        Me.MatrixName = MatrixName
    End Sub
    Public Overrides Function ToString() As String
        Return MatrixName
    End Function
End Class
