Imports Talvavex
''' <summary>Records the tests start from, written through the program's own entity classes.</summary>
Public Module Fixtures
    ''' <summary>
    ''' Saves an account with the fixed name "Ann Lee" and returns the key it got on Save;
    ''' PostingTests look for that name in the posting logs and in the history.
    ''' </summary>
    Public Function NewAccount(ByVal email As String) As Integer
        Dim acc As New Accounts
        acc.AddNew()
        acc.FldFirstName = "Ann" : acc.FldLastName = "Lee" : acc.FldEmail = email : acc.FldPassword = "pw"
        acc.Save()
        Return acc.FldID
    End Function

    ''' <summary>
    ''' Builds an ad that runs for seven days from today, priced per month, with one bedroom and
    ''' house, contract and room type "0". The description is stored as given, so passing "" gives
    ''' an ad without one.
    ''' </summary>
    Public Function NewAd(ByVal title As String, ByVal description As String) As Integer
        Dim ad As New Ads
        ad.AddNew()
        ad.FldTitle = title : ad.FldDescription = description
        ad.FldStartDate = Today : ad.FldEndDate = Today.AddDays(7)
        ad.FldFrequency = CStr(Ads.PriceFrequency.pcm) : ad.FldHouseType = "0" : ad.FldNumOfBedrooms = "1" : ad.FldContractType = "0" : ad.FldRoomType = "0"
        ad.Save()
        Return ad.FldID
    End Function

    ''' <summary>
    ''' Unless told otherwise, the campaign runs daily at 9:00 AM with no interval between posts;
    ''' the ID comes back as assigned on Save.
    ''' </summary>
    Public Function NewCampaign(ByVal title As String, ByVal start As Date, ByVal finish As Date, Optional ByVal schedule As Campaigns.Schedules = Campaigns.Schedules.Daily, Optional ByVal time As Date = #9:00:00 AM#) As Integer
        Dim camp As New Campaigns
        camp.AddNew()
        camp.FldTitle = title : camp.FldStartDate = start : camp.FldEndDate = finish
        camp.FldSubmissionTime = time : camp.FldSchedule = schedule : camp.FldIntervalBetweenPosts = 0
        camp.Save()
        Return camp.FldID
    End Function

    ''' <summary>
    ''' Writes one row to each of the three link tables, so the campaign gets exactly one ad, one
    ''' account and one site ID.
    ''' </summary>
    Public Sub Link(ByVal campaignID As Integer, ByVal adID As Integer, ByVal accountID As Integer, ByVal siteID As Integer)
        Dim ca As New CampaignAds : ca.AddNew() : ca.FldCampaignID = campaignID : ca.FldAdID = adID : ca.Save()
        Dim cc As New CampaignAccounts : cc.AddNew() : cc.FldCampaignID = campaignID : cc.FldAccountID = accountID : cc.Save()
        Dim cs As New CampaignSiteID : cs.AddNew() : cs.FldCampaignID = campaignID : cs.FldSiteID = siteID : cs.Save()
    End Sub

    ''' <summary>Runs SQL on the program's database, as another program using the file would.</summary>
    Public Sub Sql(ByVal text As String)
        ' Uses its own SQLite connection to the file named by the dbConnection setting, not the
        ' entity classes, so a test can rename tables or store values those classes would not
        ' write.
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Talvavex.My.Settings.dbConnection)
            con.Open()
            Using cmd = con.CreateCommand()
                cmd.CommandText = text
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Titles(ByVal list As ListView) As List(Of String)
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToList()
    End Function

    ''' <summary>Runs the action with an xdg-open first on PATH that records its arguments; returns what it got.</summary>
    Public Function Opened(ByVal act As Action) As String
        ' The stub is set up only when HOME/bin does not exist yet. It appends its arguments as
        ' one line to the record file, and the folder is put first on this process's PATH so that
        ' started processes find it before the real xdg-open.
        Dim dir = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "bin"), record = IO.Path.Combine(dir, "opened")
        If Not IO.Directory.Exists(dir) Then
            IO.Directory.CreateDirectory(dir)
            IO.File.WriteAllText(IO.Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & record & """" & vbLf)
            Process.Start("chmod", "+x """ & IO.Path.Combine(dir, "xdg-open") & """").WaitForExit()
            Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        ' Deleting the record first means the result holds only the calls made by this action; no
        ' call gives "".
        IO.File.Delete(record)
        act()
        UI.Pump(1000)
        ' Each call is on its own line, and Trim removes only the outer whitespace, so two calls
        ' come back as two lines joined by a line feed.
        Return If(IO.File.Exists(record), IO.File.ReadAllText(record).Trim(), "")
    End Function
End Module
