' The rules that the jobs rest on.
Public Class RuleTests
    Inherits GartefenTest

    <Fact>
    Public Sub Connect_TakesTheFreeLicenceWithTheLowestIdAndCountsTheUsedOnes()
        AddCollaborator(Collab, False)
        AddCollaborator("occupe", True)
        AddLicence(1, True, "occupe")
        AddLicence(2, False, "Libre")
        AddLicence(3, True, "occupe")
        AddLicence(4, False, "Libre")
        Dim form As Form1 = Open()
        ' Licences 1 and 3 are taken and 2 is the lowest free id, so the form is expected to
        ' connect with licence 2 ahead of 4.
        Assert.Equal("login2", form.TXT_NomUser.Text)
        ' Taking licence 2 leaves three of the four licences in use, shown as 3/4.
        Assert.Equal("3/4", form.LBL_Nbconnexion.Text)
        Dim log As DataRow = Row("SELECT IdLicence, ConnexionSimultannes, NblicencesLibres FROM Connexions")
        ' The connection log holds the licence taken, the three in use and the one left free.
        Assert.Equal({2, 3, 1}, log.ItemArray)
    End Sub

    <Theory>
    <InlineData(True, "3")>
    <InlineData(False, "")>
    Public Sub DaysAverage_CountsOnlyTheRowsOfThatDay(rowsToday As Boolean, shown As String)
        AddCollaborator(Collab, False, True)
        AddLicence(1, False, "Libre")
        ' Yesterday's row with 10 must not pull the average up.
        Query("INSERT INTO Connexions (DATE, ConnexionSimultannes) VALUES (@p0, 10)", Today.AddDays(-1))
        If rowsToday Then Query("INSERT INTO Connexions (DATE, ConnexionSimultannes) VALUES (@p0, 2); INSERT INTO Connexions (DATE, ConnexionSimultannes) VALUES (@p0, 4)", Today)
        ' Today's rows with 2 and 4 average to 3, and with no row today the label stays empty.
        Assert.Equal(shown, Open().LBL_Moyenne.Text)
    End Sub
End Class
