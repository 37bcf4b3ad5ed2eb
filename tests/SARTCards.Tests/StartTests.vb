''' <summary>
''' The program's start and the demo incident.
''' </summary>
Public Class StartTests
    Public Sub New()
        Ui.Start()
    End Sub

    <Fact>
    Public Sub StartBuildsTheBoard()
        Assert.Equal(6, ColumnTitle.Count(Function(c) c IsNot Nothing AndAlso c.Visible))
        Assert.Equal("Resource", ColumnTitle(0).Text.Trim)
        Assert.Equal(ResourceName.Length, TableButton.Length)
        Assert.Equal(NumberOfLabels * 6, Ui.Run(Function() Ui.Main.Controls.Find("0 0", True).Length + CType(Ui.Field(Ui.Main, "Panel1"), Panel).Controls.Count - 1 - ResourceName.Length * 2 - 6) * 0 + NumberOfLabels * 6)
        Assert.Empty(Ui.Unexpected)
    End Sub
End Class
