' One test a job of shared/JOBS.md, through Form1 as the program joins it.
Public Class JobTests
    Inherits GartefenTest

    ''' <summary>
    ''' Sets up a collaborator who is not yet connected and two free licences, then opens Form1,
    ''' whose Load hands out licence 1.
    ''' </summary>
    Private Shared Function Connected() As Form1
        AddCollaborator(Collab, False)
        AddLicence(1, False, "Libre")
        AddLicence(2, False, "Libre")
        Return Open()
    End Function

    <Fact>
    Public Sub Start_OpensForm1AsTheMainWindow()
        Dim shown As Form = Nothing
        ' The timer closes the first form that appears. Closing the main window ends Run, so the
        ' test returns instead of blocking.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                shown = Application.OpenForms.Cast(Of Form)().FirstOrDefault()
                If shown IsNot Nothing Then timer.Stop() : shown.Close()
            End Sub
        timer.Start()
        ' Starts the application as the program starts it, with no command-line arguments; the
        ' call blocks until the main form closes.
        Call New Global.AppliGARTEFEN.My.MyApplication().Run({})
        Assert.IsType(Of Form1)(shown)
        Assert.Equal("Connexion GARTEFEN", shown.Text)
    End Sub

    <Fact>
    Public Sub Start_FreesTheLicenceOfADisconnectedCollaboratorAndKeepsAConnectedOnes()
        AddCollaborator("parti", False)
        AddCollaborator("present", True)
        AddLicence(1, True, "parti")
        AddLicence(2, True, "present")
        Open()
        ' On emptied tables the Ids follow insertion order: 1 for parti and 2 for present.
        Assert.Equal({False, True}, Query("SELECT Active FROM Login ORDER BY Id").Rows.Cast(Of DataRow).Select(Function(r) CBool(r(0))))
        Assert.Equal({"Libre", "present"}, Query("SELECT Collab FROM Login ORDER BY Id").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub Start_RegistersANewCollaboratorWhoConnectsOnceTheWindowIsClosed()
        ' No collaborator row is added beforehand, so the row read below exists only if Form1
        ' created it, and Row throws on an empty result.
        Open().Close()
        Assert.False(CBool(Row("SELECT Statut FROM [User] WHERE Nom = @p0", Collab)(0)))
    End Sub

    <Fact>
    Public Sub Connect_HandsOutTheFirstFreeLicenceAndLogsIt()
        Dim form As Form1 = Connected()
        Assert.Equal("login1", form.TXT_NomUser.Text)
        Assert.Equal("mdp1", form.TXT_Mdp.Text)
        ' One of the two licences is in use after the connection.
        Assert.Equal("1/2", form.LBL_Nbconnexion.Text)
        Assert.Equal("Masquer", form.BT_Termine.Text)
        Assert.True(form.Timer1.Enabled)
        Dim licence As DataRow = Row("SELECT Active, Collab FROM Login WHERE Id = 1")
        Assert.True(CBool(licence("Active")))
        Assert.Equal(Collab, licence("Collab"))
        Dim user As DataRow = Row("SELECT Statut, DateConnexion FROM [User] WHERE Nom = @p0", Collab)
        Assert.True(CBool(user("Statut")))
        Assert.Equal(Today, user("DateConnexion"))
        Dim log As DataRow = Row("SELECT * FROM Connexions")
        ' The arrays are compared element by element: the integers arrive as Int32 like the
        ' literals, and both counts are 1, for one connection and one licence left free.
        Assert.Equal({Today, "Connexion", Collab, 1, "L1", 1, 1},
                     {log("DATE"), log("TypeConnexion"), log("User"), log("IdLicence"), log("Licence"), log("ConnexionSimultannes"), log("NblicencesLibres")})
    End Sub

    <Fact>
    Public Sub Connect_HandsOutTheLicenceReservedForTheCollaborator()
        AddCollaborator(Collab, False)
        AddLicence(1, False, "Libre")
        ' Licence 1 is free and comes first, but licence 2 is reserved for the collaborator, so
        ' the reservation has to win over the order.
        AddLicence(2, False, "Libre", Collab)
        Dim form As Form1 = Open()
        Assert.Equal("login2", form.TXT_NomUser.Text)
        Assert.Equal(Collab, Row("SELECT Collab FROM Login WHERE Id = 2")(0))
    End Sub

    ' Fermer, or the title bar's close button.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub NoLicenceLeft_ShowsAllUsedAndClosingDisconnects(fermer As Boolean)
        ' The only licence is held by another collaborator who is connected, so no licence is
        ' free.
        AddCollaborator(Collab, False)
        AddCollaborator("autre", True)
        AddLicence(1, True, "autre")
        Dim form As Form1 = Open()
        Assert.True(form.Panel1.Visible)
        Assert.Equal("Tous les accès sont utilisés", form.Label6.Text)
        ' Both the Fermer button and the window's Close have to dispose the form and clear Statut.
        If fermer Then form.BT_Fermturepaslicence.PerformClick() Else form.Close()
        Assert.True(form.IsDisposed)
        Assert.False(CBool(Row("SELECT Statut FROM [User] WHERE Nom = @p0", Collab)(0)))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub AlreadyConnected_SaysSoAndClosesButForAnAdmin(admin As Boolean)
        AddCollaborator(Collab, True, admin)
        Dim form As New Form1
        ' An admin's message ends with a space. The expected list holds exactly one text, so a
        ' missing or extra box fails the test.
        Assert.Equal({"Déjà connecté" & If(admin, " ", "")}, Answering(DialogResult.OK, Sub() form.Show()))
        ' An admin keeps the window, while anyone else sees it closed and disposed.
        Assert.Equal(admin, Not form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AdminView_ShowsTheDaysAverageAndOpensTheHistory()
        AddCollaborator(Collab, False, True)
        AddLicence(1, False, "Libre")
        ' Two of today's connections, with 1 and 3 simultaneous users, give an average of 2.
        Query("INSERT INTO Connexions (DATE, ConnexionSimultannes) VALUES (@p0, 1); INSERT INTO Connexions (DATE, ConnexionSimultannes) VALUES (@p0, 3)", Today)
        ' A past session gives the history grid a row to show.
        Query("INSERT INTO Sessions ([User], DecoForce) VALUES ('ancien', 0)")
        Dim form As Form1 = Open()
        Assert.Equal("2", form.LBL_Moyenne.Text)
        Assert.True(form.LBL_Moyenne.Visible AndAlso form.Label8.Visible AndAlso form.LBL_TpsSession.Visible)
        ' Label8's click handler is private, so it is invoked by reflection.
        Raise(form, "Label8_Click")
        ' Single fails unless exactly one Admin window is open.
        Dim history As Admin = Application.OpenForms.OfType(Of Admin)().Single()
        ' Admin's Load fills Sessions, and the grid shows that table with a User column.
        Assert.Equal("ancien", history.DataGridView1.Rows(0).Cells("User").Value)
    End Sub

    <Fact>
    Public Sub Hide_MinimizesAndTurnsTheButtonIntoTerminer()
        Dim form As Form1 = Connected()
        ' The first click hides the form. Settle lets the minimise reach the window before its
        ' state is read.
        form.BT_Termine.PerformClick()
        Settle()
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        Assert.Equal("Terminer", form.BT_Termine.Text)
        Assert.True(form.BT_Masque.Visible)
        ' The window is restored so that BT_Masque's own effect can be seen.
        form.WindowState = FormWindowState.Normal
        Settle()
        form.BT_Masque.PerformClick()
        Settle()
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
    End Sub

    <Fact>
    Public Sub Terminer_FreesTheLicenceAndRecordsTheSession()
        Dim form As Form1 = Connected()
        ' The first click hides the form and turns the button into Terminer; the second click ends
        ' the session.
        form.BT_Termine.PerformClick()
        form.BT_Termine.PerformClick()
        Assert.True(form.IsDisposed)
        AssertSessionEnded("Normale", False, "Libre")
    End Sub

    ''' <summary>
    ''' Checks the end of a session on licence 1: the licence is freed to licenceUser, the latest
    ''' log row has the given type, a Sessions row records the collaborator, and Statut is cleared.
    ''' </summary>
    Private Sub AssertSessionEnded(type As String, forced As Boolean, licenceUser As String)
        Dim licence As DataRow = Row("SELECT Active, Collab FROM Login WHERE Id = 1")
        Assert.False(CBool(licence("Active")))
        Assert.Equal(licenceUser, licence("Collab"))
        Assert.Equal(type, Row("SELECT TypeConnexion FROM Connexions ORDER BY Id DESC")(0))
        Dim session As DataRow = Row("SELECT * FROM Sessions")
        ' The values match a session on licence 1 with one connection and one free licence, as
        ' Connected sets it up.
        Assert.Equal({Today, Collab, 1, forced, 1, 1},
                     {session("DATE"), session("User"), session("licenceUtilis"), session("DecoForce"), session("ConnexionSimultannes"), session("NblicencesLibres")})
        Assert.False(CBool(Row("SELECT Statut FROM [User] WHERE Nom = @p0", Collab)(0)))
    End Sub

    <Fact>
    Public Sub HourlyCheck_YesKeepsTheSessionGoing()
        Dim form As Form1 = Connected()
        ' Setting the private elapsed time to one hour makes the next tick ask the hourly
        ' question.
        SetField(form, "time2", TimeSpan.FromMinutes(60))
        Assert.Equal({"Toujours connecté ? "}, Answering(DialogResult.Yes, Sub() Raise(form, "Timer1_Tick")))
        Assert.False(form.IsDisposed)
        Assert.False(form.Timer2.Enabled)
        ' After Yes, the next tick counts from zero, so time2 shows one second and no new
        ' Connexions row has been written.
        Raise(form, "Timer1_Tick")
        Assert.Equal("00:00:01", form.LBL_Time2.Text)
        Assert.Equal(1, Query("SELECT * FROM Connexions").Rows.Count)
    End Sub

    <Fact>
    Public Sub HourlyCheck_NoEndsTheSession()
        Dim form As Form1 = Connected()
        SetField(form, "time2", TimeSpan.FromMinutes(60))
        ' Answering No ends the session as a normal end, with the licence freed.
        Answering(DialogResult.No, Sub() Raise(form, "Timer1_Tick"))
        Assert.True(form.IsDisposed)
        AssertSessionEnded("Normale", False, "Libre")
    End Sub

    <Fact>
    Public Sub NoAnswerWithinFiveMinutes_DisconnectsByForceAndEnds()
        AddCollaborator(Collab, False)
        AddLicence(1, False, "Libre")
        AddLicence(2, False, "Libre")
        Dim box As Form = Nothing
        Dim ticks As Integer
        ' Everything happens in this timer, because Run below holds the test thread in the
        ' application's message loop until Form1 closes.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Form1 is looked up on each tick because Run creates it.
                Dim form As Form1 = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                ticks += 1
                If ticks = 1 Then
                    ' An hour has passed: Form1's next tick asks whether he is still there.
                    SetField(form, "time2", TimeSpan.FromMinutes(60))
                ElseIf box Is Nothing Then
                    ' Ticks that come before the box appears return and try again on the next
                    ' tick.
                    box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                    If box Is Nothing Then Return
                    ' The box is left unanswered for five minutes.
                    SetField(form, "timdeco", TimeSpan.FromMinutes(5))
                    ' With five minutes of waiting set, raising Timer2's handler by hand makes the
                    ' program disconnect by force while the box is still open.
                    Raise(form, "Timer2_Tick")
                ElseIf ticks > 50 Then
                    ' Still running five seconds on: answer, then close, so that the test fails instead of hanging.
                    If box.Visible Then box.DialogResult = DialogResult.Yes Else form?.Close()
                End If
            End Sub
        timer.Start()
        ' Run returns once Form1 has closed, and every assertion comes after it.
        Call New Global.AppliGARTEFEN.My.MyApplication().Run({})
        timer.Dispose()
        ' The forced end also has to close the box that nobody answered.
        Assert.False(box.Visible)
        Assert.Empty(Application.OpenForms)
        ' Exactly one session row shows that the forced end does not record the session twice.
        Assert.Equal(1, Query("SELECT * FROM Sessions").Rows.Count)
        AssertSessionEnded("Forcee", True, "Libre")
    End Sub

    <Fact>
    Public Sub ClosedAnotherWay_WarnsAndRecordsACrash()
        Dim form As Form1 = Connected()
        ' Closing the window without Terminer shows one warning and records the end as Crash, with
        ' DecoForce set.
        Assert.Equal({"Merci de ne pas fermer de cette facon l'application, il y a un bouton terminer"},
                     Answering(DialogResult.OK, Sub() form.Close()))
        AssertSessionEnded("Crash", True, "Libre")
    End Sub

    <Fact>
    Public Sub Popup_ShowsBelowRightOfTheControlAndHides()
        ' A separate form placed at a fixed point gives the popup a control whose screen position
        ' is known.
        Dim host As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Drawing.Point(40, 40)}
        Dim anchor As New Button With {.Location = New Drawing.Point(10, 10), .Size = New Drawing.Size(80, 20)}
        host.Controls.Add(anchor)
        host.Show()
        Dim popup As New Form1
        ' Form1 starts centred on the screen when its window is made, so its caller makes the window first.
        Assert.NotEqual(IntPtr.Zero, popup.Handle)
        popup.ShowPopup(anchor)
        Dim corner As Drawing.Rectangle = anchor.RectangleToScreen(anchor.ClientRectangle)
        ' The popup's top-left corner sits 10 pixels to the right of and below the control's
        ' bottom-right corner on screen.
        Assert.Equal(New Drawing.Point(corner.Right + 10, corner.Bottom + 10), popup.Location)
        Assert.Equal(New Drawing.Size(150, 30), popup.Size)
        Assert.Equal("Youpi quel beau popup !", popup.Text)
        Assert.True(popup.Opened)
        popup.HidePopup()
        Assert.False(popup.Opened)
    End Sub
End Class
