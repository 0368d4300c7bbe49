' Test helpers: the SQL Server stand-in on a fresh database behind My.Settings, rows written and read
' through SqlClient, message boxes answered from the test, and Form1's private handlers called.
Public Class StandInFixture
    Implements IDisposable
    Private Const Port As Integer = 14331
    Private ReadOnly server As Process

    Public Sub New()
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Dim database As String = IO.Path.Combine(IO.Path.GetTempPath(), "gartefen-tests.db")
        IO.File.Delete(database)
        Dim standIn As String = IO.Path.Combine(here, "..", "..", "..", "..", "stubs", "SqlServerStandIn", "bin", "Debug", "SqlServerStandIn.exe")
        Dim arguments As String = String.Format("""{0}"" {1} ""{2}"" ""{3}""", standIn, Port, database, IO.Path.Combine(here, "AppliGartefen.sql"))
        server = Process.Start(New ProcessStartInfo("mono", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        If server.StandardOutput.ReadLine() Is Nothing Then Throw New InvalidOperationException("The SQL Server stand-in did not start on port " & Port)
        Global.AppliGARTEFEN.My.MySettings.Default("AppliGartefenConnectionString") = "Data Source=127.0.0.1," & Port & ";User ID=test;Password=test"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killing the process ends every session, but the database file stays until the next run's
        ' constructor deletes it.
        server.Kill()
    End Sub
End Class

''' <summary>
''' xUnit creates one StandInFixture for all test classes in this collection, runs them one after
''' another and disposes the fixture after the last, so the server starts once per run.
''' </summary>
<CollectionDefinition("Gartefen")>
Public Class GartefenCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class

<Collection("Gartefen")>
Public MustInherit Class GartefenTest
    Implements IDisposable
    ''' <summary>
    ''' The collaborator name the program's rows are compared with: the name of the account running
    ''' the tests.
    ''' </summary>
    Protected Shared ReadOnly Collab As String = Environment.UserName

    ' Each test starts on empty tables.
    Protected Sub New()
        Query("TRUNCATE TABLE Login; TRUNCATE TABLE [User]; TRUNCATE TABLE Connexions; TRUNCATE TABLE Sessions")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing each form still open keeps one test's windows from being found by the next,
        ' which searches Application.OpenForms. ToList copies the collection first, because
        ' disposing a form removes it from OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    Protected Shared Function Query(sql As String, ParamArray values As Object()) As DataTable
        Using connection As New SqlConnection(Global.AppliGARTEFEN.My.MySettings.Default.AppliGartefenConnectionString)
            Dim command As New SqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                ' Parameters are named @p0, @p1 and so on in argument order, and Nothing is sent
                ' as NULL.
                Dim p As SqlParameter = command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                If TypeOf values(i) Is Date Then p.SqlDbType = SqlDbType.Date
            Next
            Dim table As New DataTable
            ' Fill opens and closes the connection itself and loads the first result set; a
            ' statement without a result set leaves the table empty.
            Call New SqlDataAdapter(command).Fill(table)
            Return table
        End Using
    End Function

    Protected Shared Function Row(sql As String, ParamArray values As Object()) As DataRow
        ' Throws when the query returns no row, so a test that reads a row also checks that the
        ' row exists.
        Return Query(sql, values).Rows(0)
    End Function

    ' A licence "L<n>" whose login is "login<n>" and password "mdp<n>".
    Protected Shared Sub AddLicence(n As Integer, active As Boolean, user As String, Optional reserve As String = Nothing)
        ' Active is sent as a bit and stored as 0 or 1, and a reserve of Nothing becomes NULL.
        Query("INSERT INTO Login (Licence, NomUser, Mdp, Active, Collab, Reserve) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
              "L" & n, "login" & n, "mdp" & n, active, user, reserve)
    End Sub

    Protected Shared Sub AddCollaborator(name As String, connected As Boolean, Optional admin As Boolean = False)
        Query("INSERT INTO [User] (Nom, Statut, Admin) VALUES (@p0, @p1, @p2)", name, connected, admin)
    End Sub

    ' Runs action while a timer answers each message box that it shows; returns their texts.
    Protected Shared Function Answering(answer As DialogResult, action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the UI thread, which keeps pumping while a modal message
        ' box runs its own loop, so the handler can reach the box.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' Boxes are matched by class name. The answered set stops a box that is still
                ' closing from being counted again on a later tick.
                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    If answered.Add(box) Then
                        ' The box's text is read from a private field by reflection.
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        ' Setting DialogResult on a modal form closes it, so the call inside
                        ' action that showed the box returns answer.
                        box.DialogResult = answer
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            ' Disposing the timer stops it, so a box shown after action returns goes unanswered.
            timer.Dispose()
        End Try
        Return texts
    End Function

    ' Form1 shown as the program shows it, its Load run through; message boxes answered OK.
    Protected Shared Function Open() As Form1
        Dim form As New Form1
        ' Show raises Form1's Load before returning, so any box that Load shows is answered here.
        Answering(DialogResult.OK, Sub() form.Show())
        Return form
    End Function

    ' Lets the window manager answer what the window asked of it.
    Protected Shared Sub Settle()
        ' Pumps messages for about 400 ms; the count is fixed and does not wait for any condition.
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    Protected Shared Sub Raise(target As Object, handler As String)
        ' Invokes a private handler by name, with the form as sender and empty event args, as its
        ' event would.
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, EventArgs.Empty})
    End Sub

    Protected Shared Sub SetField(target As Object, field As String, value As Object)
        ' Sets a private instance field by name; a name that does not match makes GetField return
        ' Nothing, so the call throws.
        target.GetType().GetField(field, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub
End Class
