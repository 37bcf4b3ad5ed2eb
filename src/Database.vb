''' <summary>
''' Keeps the resource-file records in mypersonDatabase, counted by NumberOfDatabaseResources, and
''' moves them between the database view and the resource file.
''' </summary>
Public Class Database

    ''' <summary>
    ''' Appends one record, as Resource.LoadResources does for the cards.
    ''' </summary>
    Public Shared Sub LoadDatabaseResources(ByVal Name As String, ByVal FirstName As String, ByVal Agency As String, ByVal KindOfResource As String, ByVal RadioFrequencyReceive As String, ByVal RadioFrequencyTransmit As String, ByVal ChannelName As String, ByVal Tone As String, ByVal MobilePhoneNumber As String, ByVal SkillsEquipment As String, ByVal Qualifications As String, ByVal Comments As String, ByVal PhoneNumber As String, ByVal Active As Boolean, ByVal ID As String)
        ReDim Preserve mypersonDatabase(NumberOfDatabaseResources)
        With mypersonDatabase(NumberOfDatabaseResources)
            .Name = Name
            .FirstName = FirstName
            .Agency = Agency
            .KindOfResource = KindOfResource
            .RadioFrequencyReceive = RadioFrequencyReceive
            .RadioFrequencyTransmit = RadioFrequencyTransmit
            .ChannelName = ChannelName
            .Tone = Tone
            .MobilePhoneNumber = MobilePhoneNumber
            .SkillsEquipment = SkillsEquipment
            .Qualifications = Qualifications
            .Comments = Comments
            .PhoneNumber = PhoneNumber
            .Active = Active
            .IDResource = ID
        End With
        NumberOfDatabaseResources += 1
    End Sub

    ''' <summary>
    ''' Writes every row of the database list as a resource-file line. The subitems follow the
    ''' column order of frmDatabaseView.AddToDatbaseListView.
    ''' </summary>
    Public Shared Function CopyListViewToFile(ByVal FileName As String, ByVal lvw As ListView) As Boolean
        Dim str As New System.Text.StringBuilder
        For Each lvi As ListViewItem In lvw.Items
            With lvi.SubItems
                str.Append(MakeResourceStringForDataBase(.Item(1).Text, .Item(2).Text, .Item(3).Text, .Item(4).Text, .Item(10).Text, .Item(11).Text, .Item(12).Text, .Item(13).Text, .Item(9).Text, .Item(5).Text, .Item(6).Text, .Item(14).Text, .Item(8).Text, CBool(.Item(7).Text), .Item(15).Text))
            End With
        Next
        Return WriteFile(FileName, str.ToString)
    End Function

    ''' <summary>
    ''' Reloads mypersonDatabase from a resource file.
    ''' </summary>
    Public Shared Sub CopyFileToDatabase(ByVal FileName As String)
        ReDim mypersonDatabase(-1)
        NumberOfDatabaseResources = 0
        MakeString.ExtractResourcesFromDatabaseLoad(FileOperations.LoadFunctionArray(FileName), False)
    End Sub

End Class
