''' <summary>
''' Seeds a fixed set of sample resources, and separately formats resource records as delimited
''' text. Setup passes each sample's name or unit name, first name, agency, kind, an empty personnel
''' count, skills or equipment, and qualifications to Resource.MakeNewDemoPerson, in that order.
''' MakeNewPerson is not called by Setup and stores nothing; it only returns one line of text.
''' </summary>
Public Class LoadDemo

  Public Shared Sub Setup()

    Resource.MakeNewDemoPerson("Tater", "Dick", "Settler University", "Personnel", "", "CASIE Operator", "EMT")
    Resource.MakeNewDemoPerson("Callahan", "Harry", "Settler CSD", "Personnel", "", "Incident Commander, CASIE Operator", "MLPI")
    Resource.MakeNewDemoPerson("Sciuto", "Abby", "Settler Highway Patrol", "Helicopter", "", "FLIR", "MLPI")
    Resource.MakeNewDemoPerson("Ryan", "Jack", "Settler University", "Personnel", "", "General Staff, CASIE Operator", "MLPI")
    Resource.MakeNewDemoPerson("Balboa", "Rocky", "Settler NP", "Aircraft", "", "FLIR, ARCHER", "MLPI")
    Resource.MakeNewDemoPerson("Oakey", "Carrie", "Settler Forest Service", "Ground Searcher", "", "Team Leader", "MLPI")
    Resource.MakeNewDemoPerson("Norder", "Laurie", "Settler Forest Service", "Command", "", "General Staff", "Field Qualified,PSCSAR,MLPI")
    Resource.MakeNewDemoPerson("Brook", "Donny", "Settler Rescue Dogs", "K9", "", "K9 Airscent, K9 Trailing, CASIE Operator", "Field Qualified")
    Resource.MakeNewDemoPerson("Light", "Bud", "Settler NP", "Miscellaneous", "", "Driver", "Field Qualified")
    Resource.MakeNewDemoPerson("Steel", "Remington", "Settler NP", "Command", "", "General Staff", "MLPI")
    Resource.MakeNewDemoPerson("Pickens", "Slim", "Settler NP", "Ground Searcher", "", "Team Leader", "MLPI, Field Qualified")
    Resource.MakeNewDemoPerson("Perkins", "Pete", "Settler Hiking Club", "Ground Searcher", "", "Ground Team", "SARTECH I")
    Resource.MakeNewDemoPerson("Roberts", "Dave", "Settler Hiking Club", "Ground Searcher", "", "Ground Team", "SARTECH I")
    Resource.MakeNewDemoPerson("Ester", "Polly", "Settler SAR Volunteers", "Ground Searcher", "", "Operations, Psychic", "")
    Resource.MakeNewDemoPerson("Parks", "Rosa", "Settler CSD", "Ground Vehicle", "", "ATV, Snowmobile", "Nurse Practitioner")
    Resource.MakeNewDemoPerson("Gibbs", "Jethrow", "Settler Posse", "Horse Patrol", "", "Team Leader", "")
    Resource.MakeNewDemoPerson("Brennan", "Temperance", "Settler Divers", "Water Searcher", "", "Jetski, Diver", "Pade Rescue Diver")
    Resource.MakeNewDemoPerson("Howe", "Annie", "Settler CSD", "Ground Searcher", "", "Team Leader", "")
    Resource.MakeNewDemoPerson("Kerr", "Joe", "Settler Posse", "Horse Patrol", "", "Unknown", "")

    ' Units such as dozer 4332 pass their number as the name with an empty first name, so
    ' CopyPersonToLabel shows the number alone.
    Resource.MakeNewDemoPerson("4332", "", "Settler FD", "Dozer", "", "", "")
    Resource.MakeNewDemoPerson("Bunker", "Archie", "Settler CSD", "Water Searcher", "", "Jetski", "")
    Resource.MakeNewDemoPerson("732", "", "Settler FD", "Engine", "", "Unknown", "")
    Resource.MakeNewDemoPerson("Bunker", "Edith", "Settler Divers", "Ground Searcher", "", "Diver", "")
    Resource.MakeNewDemoPerson("SNP Team 1", "", "Settler NP", "Crew", "", "", "")
    Resource.MakeNewDemoPerson("Power", "Will", "Settler SAR Volunteers", "Ground Searcher", "", "Diver", "")
    Resource.MakeNewDemoPerson("Boyle", "Lance", "Settler CSD", "Personnel", "", "Operations", "")
    Resource.MakeNewDemoPerson("Wiser", "Bud", "Settler Forest Service", "ATV/Snowmobile", "", "General Staff", "Field Qualified")

  End Sub

  ''' <summary>
  ''' Builds one record of 14 fields, each followed by Globals.FileSeperator. Name, first name,
  ''' agency and kind fill fields 1 to 4, and fields 5 to 9 are empty. Skills and qualifications
  ''' fill fields 10 and 11, fields 12 and 13 are empty, and field 14 is "True".
  ''' </summary>
  Public Shared Function MakeNewPerson(ByVal name As String, ByVal firstname As String, ByVal agency As String, ByVal KindOfResource As String, ByVal numberpersonnel As String, ByVal SkillsEquipment As String, ByVal qualifications As String) As String
    ' AllInfo starts as Nothing, and VB's &= treats that as an empty string, so the first append
    ' yields just the name and a separator.
    Dim AllInfo As String

    AllInfo &= name & Globals.FileSeperator
    AllInfo &= firstname & Globals.FileSeperator
    AllInfo &= agency & Globals.FileSeperator
    AllInfo &= KindOfResource & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    AllInfo &= SkillsEquipment & Globals.FileSeperator
    AllInfo &= qualifications & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    AllInfo &= "" & Globals.FileSeperator
    ' The last field keeps its separator too, so the line ends with a separator followed by a
    ' carriage return and line feed.
    AllInfo &= "True" & Globals.FileSeperator & (Chr(13) & Chr(10))

    Return AllInfo

  End Function

End Class
