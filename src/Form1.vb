Imports AppliGARTEFEN.DataSet1
Imports AppliGARTEFEN.DataSet1TableAdapters
''' <summary>
''' Manages a shared pool of login licences for the current Windows user. On load it frees licences
''' still held by users marked disconnected, marks the user connected, and takes the first row of
''' the licence grid, filling in its login and password. That row then identifies the held licence
''' for every later release, which is logged through the connection and session adapters as normal,
''' forced or crash. Timer1 counts session time and after each hour asks whether the user is still
''' there; Timer2 allows five minutes for an answer before forcing the release. A set of user32
''' calls also lets the form show itself as a small unactivated popup beside a control.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Total session length, shown in LBL_TpsSession and stored with the session record.
    ''' </summary>
    Dim time1 As TimeSpan
    ''' <summary>
    ''' Time since the last presence check; relance resets it each time it asks.
    ''' </summary>
    Dim time2 As TimeSpan
    ''' <summary>
    ''' Time spent waiting for an answer to the presence check, counted by Timer2.
    ''' </summary>
    Dim timdeco As TimeSpan
    Dim nbdemande As Long
    ''' <summary>
    ''' Stored with the session: False for a Terminer click, True for a timeout or a close from the
    ''' window frame.
    ''' </summary>
    Dim typedeco As Boolean
    Dim licenceUtils As Long
    Dim licencelibre As Long
    Dim licencetotal As Long
    ''' <summary>
    ''' Connected flag of the user as read at load; the close handler resets the user only when this
    ''' was False.
    ''' </summary>
    Dim collabstatut As Boolean
    Dim collab As String
    Dim admin1 As Boolean
    ''' <summary>
    ''' True from taking a licence until it is released; Form1_Closed and relance read it to know
    ''' whether a licence is still held.
    ''' </summary>
    Dim statutCo As Boolean

    ''' <summary>
    ''' Sweeps licence IDs 1 to 16 first, so licences left by users now marked disconnected return
    ''' to the pool before this user takes one.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LBL_Username.Text = System.Environment.UserName
        collab = System.Environment.UserName
        Dim collaboccupestatut As Boolean
        Dim licenceoccupee As Boolean
        Dim COLLABOCCUPE As String
        Dim licencelibreID As Integer = 1

        Try

            ' The Try surrounds the whole loop, so any exception ends the sweep for the remaining
            ' IDs.
            Do
                licenceoccupee = Me.LoginTableAdapter1.RECUPACTIVE(licencelibreID)
                If licenceoccupee = True Then
                    COLLABOCCUPE = Me.LoginTableAdapter1.RECUPcollabBYIDlicence(licencelibreID)
                    If COLLABOCCUPE = "Libre" Then
                    Else

                        collaboccupestatut = Me.UserTableAdapter1.Interrogation(COLLABOCCUPE)

                        If collaboccupestatut = False Then
                            ' Releases the licence by clearing its active flag and setting its
                            ' holder back to "Libre".
                            LoginTableAdapter1.UPDATEStatut(False, "Libre", licencelibreID, licencelibreID)
                        Else

                        End If
                    End If
                End If
                licencelibreID = licencelibreID + 1
            Loop While licencelibreID <= 16


        Catch ex As Exception

        End Try


        Try

            collabstatut = Me.UserTableAdapter1.Interrogation(collab)
            admin1 = Me.UserTableAdapter1.Adminrequete(collab)
            If collabstatut = False Then
                ' Marks the user connected with today's date before a licence is taken, so a
                ' second launch goes to dejaco.
                Me.UserTableAdapter1.UPDATEStatut(True, Today, collab)
                connexion_initiale()
            Else
                If collabstatut = True Then
                    dejaco()
                Else
                End If

            End If


        Catch ex As Exception
            ' Runs when the lookup throws, for example when the user has no row yet; the user is
            ' inserted already marked connected, but no licence is taken on this launch.
            Me.UserTableAdapter1.InsertBase(True, collab)

        End Try


    End Sub
    ''' <summary>
    ''' Relies on collab and admin1 having been set in Form1_Load.
    ''' </summary>
    Sub connexion_initiale()

        If admin1 = True Then
            Try
                Try

                    ' A failure here only leaves the average label unchanged.
                    LBL_Moyenne.Text = Me.ConnexionsTableAdapter1.MoyenneUtilisation(Today)
                Catch ex1 As Exception

                End Try
                LBL_Username.Visible = True
                Label3.Visible = True
                LBL_TpsSession.Visible = True
                Label8.Visible = True
                LBL_Moyenne.Visible = True
            Catch ex As Exception
            End Try
        End If

        Dim nomuser As String
        Try

            ' An empty result means nothing is reserved for this user, so the grid lists all
            ' licences in the adapter's order; otherwise it lists the rows for the reserved name.
            ' Only row 0 of the grid is used afterwards.
            nomuser = Me.LoginTableAdapter1.GETReserve(collab)

            If nomuser = "" Then
                DATA1.DataSource = Me.LoginTableAdapter1.GETDATAtrielicence()

            Else
                DATA1.DataSource = Me.LoginTableAdapter1.GetDataBy8(nomuser)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        ' Adds one for the licence about to be taken; for example, 3 in use out of 16 gives "4/16"
        ' and 12 free.
        licenceUtils = Me.LoginTableAdapter1.CountUtilisees + 1
        licencetotal = Me.LoginTableAdapter1.CountTotal
        licencelibre = licencetotal - licenceUtils

        LBL_Nbconnexion.Text = licenceUtils & "/" & licencetotal

        Try


            ' Timer1 ticks once per second, which the one-second steps in Timer1_Tick depend on.
            Timer1.Interval = 1000


            ' Column 0 holds the licence ID used for every later update and log, and column 1 is
            ' logged with it. Columns 2 and 3 supply the login and password. An empty grid throws
            ' here, and the error is only shown in a message box.
            If DATA1.Item(4, 0).Value = False Then
                'false si pas reserver par admin => LIBRE  
                'ON REMPLIR LA ZONE LOGIN ET MDP 
                TXT_NomUser.Text = DATA1.Item(2, 0).Value
                TXT_Mdp.Text = DATA1.Item(3, 0).Value
                'on indique avec un UPDATE que la licence est reserver

                Me.LoginTableAdapter1.UPDATEStatut(True, collab, DATA1.Item(0, 0).Value, DATA1.Item(0, 0).Value)

                Me.ConnexionsTableAdapter1.InsertConnexion(Today.ToShortDateString, Now.ToShortTimeString, LBL_Username.Text, "Connexion", DATA1.Item(0, 0).Value, DATA1.Item(1, 0).Value, licenceUtils, licencelibre)
                Timer1.Start()
                BT_Termine.Text = "Masquer"
                BT_Termine.Visible = True
                statutCo = True

            Else
                ' When the first row is already reserved, no licence is taken and the user leaves
                ' through BT_Fermturepaslicence.
                Panel1.Show()
                Label3.Visible = False
                LBL_Conexxions.Visible = False
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Admins keep this form open; for others it closes, and because statutCo is False and
    ''' collabstatut True, Form1_Closed leaves the user's status alone.
    ''' </summary>
    Sub dejaco()
        If admin1 = True Then
            MsgBox("Déjà connecté ")
            Me.WindowState = FormWindowState.Normal
        Else
            MsgBox("Déjà connecté")
            Me.Close()
        End If

    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        time1 = time1 + TimeSpan.FromSeconds(1)
        time2 = time2 + TimeSpan.FromSeconds(1)
        LBL_TpsSession.Text = time1.ToString
        LBL_Time2.Text = time2.ToString


        ' The comparison is strictly greater, so the first check comes on the 3601st tick. relance
        ' resets time2 before its message box, so ticks during the dialog do not ask again.
        If time2 > TimeSpan.FromMinutes(60) Then
            relance()
        End If


    End Sub
    ''' <summary>
    ''' Timer2 runs while the modal box is open; if it reaches five minutes, it releases the licence
    ''' and sets statutCo to False, which is checked as soon as the box returns.
    ''' </summary>
    Sub relance()
        Timer2.Interval = 1000
        Dim valeurinfobox As MsgBoxResult
        Try
            Me.TopMost = True
            time2 = TimeSpan.Zero
            Timer2.Start()
            valeurinfobox = MsgBox("Toujours connecté ? ", MsgBoxStyle.YesNo, "Vérification connexion")
            If statutCo = False Then Me.Close()
            If valeurinfobox = MsgBoxResult.Yes Then
                Timer2.Stop()
                time2 = TimeSpan.Zero
                timdeco = TimeSpan.Zero

            End If
            If valeurinfobox = MsgBoxResult.No Then
                BT_Termine.Text = "Terminer"
                ' Setting the text first makes the click take the release path instead of
                ' minimising.
                BT_Termine.PerformClick()


            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' While the button reads "Masquer" it minimises the form and switches to "Terminer", so the
    ''' next click ends the session.
    ''' </summary>
    Private Sub BT_Termine_Click(sender As Object, e As EventArgs) Handles BT_Termine.Click

        If BT_Termine.Text = "Terminer" Then

            ' No +1 here, because the licence being released still counts as in use when this is
            ' read.
            licenceUtils = Me.LoginTableAdapter1.CountUtilisees
            licencetotal = Me.LoginTableAdapter1.CountTotal
            licencelibre = licencetotal - licenceUtils

            typedeco = False
            LoginTableAdapter1.UPDATEStatut(False, "Libre", DATA1.Item(0, 0).Value, DATA1.Item(0, 0).Value)
            Me.ConnexionsTableAdapter1.InsertConnexion(Today.ToShortDateString, Now.ToShortTimeString, LBL_Username.Text, "Normale", DATA1.Item(0, 0).Value, DATA1.Item(1, 0).Value, licenceUtils, licencelibre)
            Me.SessionsTableAdapter1.InsertSession(Today.ToShortDateString, Now.ToShortTimeString, time1.ToString, LBL_Username.Text, DATA1.Item(0, 0).Value, typedeco, licenceUtils, licencelibre)
            Me.UserTableAdapter1.UPDATEStatut(False, Today, collab)
            statutCo = False
            Me.Close()


        Else

            Me.WindowState = FormWindowState.Minimized
            BT_Masque.Visible = True
            BT_Termine.Text = "Terminer"
        End If

    End Sub

    ''' <summary>
    ''' A zero parent handle makes the window a top-level window on the desktop.
    ''' </summary>
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As IntPtr,
                                                       ByVal hWndNewParent As IntPtr) As Int32

    Private Sub MySubSetParent()
        Dim OtherForm As Object = Nothing
        ' OtherForm is Nothing, so the first branch runs and the window is reparented to the
        ' desktop.
        If OtherForm Is Nothing Then SetParent(Me.Handle, IntPtr.Zero) Else SetParent(Me.Handle, OtherForm.Handle)
    End Sub

    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As IntPtr,
                                                      ByVal nCmdShow As Int32) As Int32

    ''' <summary>
    ''' ShowWindow command that shows the window without activating it.
    ''' </summary>
    Private Const SW_SHOWNOACTIVATE As Int32 = 4
    Private Sub MySubShowWindow()
        ShowWindow(Me.Handle, SW_SHOWNOACTIVATE)
    End Sub
    Private Declare Function DestroyWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean

    Private Sub MySubDestroyWindow()
        DestroyWindow(Me.Handle)
    End Sub
    Private cControlParent As Control

    Private blnOpened As Boolean
    Public ReadOnly Property Opened() As Boolean
        Get
            Return blnOpened
        End Get
    End Property
    ''' <summary>
    ''' Destroys the native window handle directly and clears the Opened flag.
    ''' </summary>
    Private Sub ClosePopup()
        DestroyWindow(Me.Handle)
        blnOpened = False
    End Sub

    Private Sub OpenPopup()
        SetParent(Me.Handle, IntPtr.Zero)
        ShowWindow(Me.Handle, SW_SHOWNOACTIVATE)
        blnOpened = True
    End Sub

    Public Sub ShowPopup(ByVal IControlParent As Control)
        cControlParent = IControlParent

        SetLocation()
        ' A 150 by 30 window is clipped to a region inset by 3 pixels on each side, the rectangle
        ' (3, 3, 144, 24), which hides the border.
        Me.Size = New System.Drawing.Size(150, 30)
        Me.Region = New System.Drawing.Region(New Rectangle(3, 3, _
        Me.Size.Width - 6, Me.Size.Height - 6))
        Me.Text = "Youpi quel beau popup !"

        OpenPopup()
    End Sub

    Public Sub HidePopup()
        ClosePopup()
    End Sub

    Private cColor1 As Color = Color.Transparent
    Private cColor2 As Color = Color.Red

    ''' <summary>
    ''' Places the form 10 pixels right of and below the bottom-right corner of the parent's client
    ''' area, in screen coordinates; a client area at (100, 200) sized 80 by 20 gives (190, 230).
    ''' </summary>
    Private Sub SetLocation()
        Dim rectClient As Rectangle = _
        cControlParent.RectangleToScreen(cControlParent.ClientRectangle)
        Dim point As New System.Drawing.Point(rectClient.X + _
        rectClient.Width + 10, rectClient.Y + rectClient.Height + 10)
        Me.Location = point
    End Sub

    ''' <summary>
    ''' Counts seconds while the presence box is unanswered; the comparison is strictly greater, so
    ''' the forced release comes on the 301st tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        timdeco = timdeco + TimeSpan.FromSeconds(1)


        If timdeco > TimeSpan.FromMinutes(5) Then
            typedeco = True
            licenceUtils = Me.LoginTableAdapter1.CountUtilisees
            licencetotal = Me.LoginTableAdapter1.CountTotal
            licencelibre = licencetotal - licenceUtils

            LoginTableAdapter1.UPDATEStatut(False, "Libre", DATA1.Item(0, 0).Value, DATA1.Item(0, 0).Value)
            ' Logged as "Forcee" with typedeco True, so the session record marks a timeout.
            Me.ConnexionsTableAdapter1.InsertConnexion(Today.ToShortDateString, Now.ToShortTimeString, LBL_Username.Text, "Forcee", DATA1.Item(0, 0).Value, DATA1.Item(1, 0).Value, licenceUtils, licencelibre)
            Me.SessionsTableAdapter1.InsertSession(Today.ToShortDateString, Now.ToShortTimeString, time1.ToString, LBL_Username.Text, DATA1.Item(0, 0).Value, typedeco, licenceUtils, licencelibre)

            Me.UserTableAdapter1.UPDATEStatut(False, Today, collab)
            statutCo = False
            Me.Close()
            ' Sets Cancel on the first modal form found, which ends its modal loop.
            For Each fenetre As Form In Application.OpenForms
                If fenetre.Modal Then fenetre.DialogResult = DialogResult.Cancel : Exit For
            Next
        End If
    End Sub

    Private Sub BT_Masque_Click(sender As Object, e As EventArgs) Handles BT_Masque.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Used when no licence was taken: only the user's connected flag is cleared, and the licence
    ''' table is left alone.
    ''' </summary>
    Private Sub BT_Fermturepaslicence_Click(sender As Object, e As EventArgs) Handles BT_Fermturepaslicence.Click
        Me.UserTableAdapter1.UPDATEStatut(False, Today, collab)
        Me.Close()
    End Sub

    Private Sub Form1_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    ''' <summary>
    ''' If statutCo is False, no licence is held, so only the user flag is reset, and only if this
    ''' launch set it. Otherwise the window was closed while still holding a licence, so the same
    ''' release as Terminer runs and is logged as "Crash"; errors are swallowed because the form is
    ''' already closing.
    ''' </summary>
    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        If statutCo = False Then
            If collabstatut = False Then Me.UserTableAdapter1.UPDATEStatut(False, Today, collab)
        Else
            MsgBox("Merci de ne pas fermer de cette facon l'application, il y a un bouton terminer")
            typedeco = True


            licenceUtils = Me.LoginTableAdapter1.CountUtilisees
            licencetotal = Me.LoginTableAdapter1.CountTotal
            licencelibre = licencetotal - licenceUtils

            Try
                LoginTableAdapter1.UPDATEStatut(False, "Libre", DATA1.Item(0, 0).Value, DATA1.Item(0, 0).Value)
                Me.ConnexionsTableAdapter1.InsertConnexion(Today.ToShortDateString, Now.ToShortTimeString, LBL_Username.Text, "Crash", DATA1.Item(0, 0).Value, DATA1.Item(1, 0).Value, licenceUtils, licencelibre)
                Me.SessionsTableAdapter1.InsertSession(Today.ToShortDateString, Now.ToShortTimeString, time1.ToString, LBL_Username.Text, DATA1.Item(0, 0).Value, typedeco, licenceUtils, licencelibre)
                Me.UserTableAdapter1.UPDATEStatut(False, Today, collab)
            Catch ex As Exception

            End Try


        End If

    End Sub

    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

        ' connexion_initiale makes Label8 visible only in its admin branch.
        Admin.Show(Me)
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
