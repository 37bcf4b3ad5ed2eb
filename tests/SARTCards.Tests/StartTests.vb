''' <summary>
''' The program's start and the demo incident.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartBuildsTheBoard()
        ' Ui.Start starts the program only on its first call and returns at once after that, so
        ' these checks see the board the first start built, whichever test ran first.
        Ui.Start()
        Assert.Equal({"Resource", "Checked In", "Assigned", "Available", "Out Of Service", "Checked Out"}, ColumnTitle.Select(Function(c) c.Text.Trim).ToArray)
        Assert.Equal(ResourceName, Table.Select(Function(t) t.Text.Trim).ToArray)
        Assert.Equal(ResourceName.Length, TableButton.Length)
        Assert.Equal("-1", Globals.labels(NumberOfLabels - 1, 5).Tag)
    End Sub

    <Fact>
    Public Sub OpenDemoPutsTheDemoCardsInTheResourceColumn()
        Ui.NewIncident()
        ' The period 3 is typed into the operational period dialog by the harness's queued answer,
        ' and it shows up below in the main window's caption.
        Ui.OpenDemo(3)
        Assert.True(NumberOfResources > 20)
        ' Only the first NumberOfResources entries of myperson are live cards, and Single fails if
        ' the demo holds no card or two cards with this name.
        Dim helicopter = myperson.Take(NumberOfResources).Single(Function(p) p.Name = "Sciuto")
        Assert.Equal(Columns.Resource, helicopter.Column)
        Assert.Contains("Sciuto", Globals.labels(helicopter.Row, Columns.Resource).Text)
        Assert.Equal(Globals.Helicopter, Globals.labels(helicopter.Row, Columns.Resource).BackColor)
        Assert.Equal("-1", Globals.labels(NumberOfResources, Columns.Resource).Tag)
        Assert.Contains("Operational Period 3", Ui.Main.Text)
        Assert.True(SearchInProgress)
        ' NewIncident emptied Unexpected, so only a dialog raised while opening the demo that no
        ' queued answer matched would make this fail.
        Assert.Empty(Ui.Unexpected)
    End Sub
End Class
