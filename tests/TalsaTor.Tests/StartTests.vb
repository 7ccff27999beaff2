''' <summary>
''' Start (job 1), main clock (job 2) and home (job 4).
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ShippedDataLoadsIntoTheMainViews()
        ' Nepal is not in the shipped countries, so Find returns -1, while Australia is found at
        ' some index.
        Assert.Equal(-1, CountryView.Find("Nepal"))
        Assert.True(CountryView.Find("Australia") >= 0)
        ' The shipped city list holds exactly 17 entries.
        Assert.Equal(17, CityView.Count)
        Dim lAdelaide As GEOCalculator.Location = Place("Adelaide", Now)
        Assert.True(IsLocation(lAdelaide))
        Assert.Equal("Australia", lAdelaide.Region)
        Assert.Equal("+09:30", lAdelaide.UTC)
        ' An unknown city gives a value that IsLocation rejects, rather than throwing.
        Assert.False(IsLocation(Place("Atlantis", Now)))
    End Sub

    <Fact>
    Public Sub SavedHomeIsWhatTheMainClockShows()
        Dim lHome As Address
        lHome.Country = "Japan"
        lHome.City = "Tokyo"
        ' Writes the home to the Data folder under "Home", the same name that Forget deletes in
        ' Finally.
        SerializeObject("Home", lHome, GetType(Address))
        Try
            ' As frmMain_Load reads it.
            Dim lLocation As GEOCalculator.Location = Place(CType(DeserializeObject("Home", GetType(Address)), Address).City, Now)
            Assert.Equal("Japan", lLocation.Region)
            Assert.Equal("Tokyo", lLocation.Name)
        Finally
            Forget("Home")
        End Try
    End Sub

    <Fact>
    Public Sub TrialLastsSevenDaysFromInstallation()
        Try
            gIsTrialVersion = True
            gInstallationDate = Now.Date
            ' On installation day the trial is valid.
            Assert.True(IsVersionValid)
            gInstallationDate = Now.Date.AddDays(-7)
            ' Seven days later it has expired.
            Assert.False(IsVersionValid)
            gInstallationDate = Now.Date.AddDays(1)
            ' A future installation date also counts as invalid.
            Assert.False(IsVersionValid)
        Finally
            ' Clears trial mode so later tests run as the full version.
            gIsTrialVersion = False
        End Try
    End Sub
End Class
