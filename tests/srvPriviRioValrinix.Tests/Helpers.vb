Imports System.Reflection
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as scripts/test sets it up: PostgreSQL, the FTP server and the info server's
''' stand-in on this machine, named by the environment variables that scripts/services.sh exports.
''' </summary>
Module Helpers

    Public ReadOnly Property Settings As Global.srvPriviRioValrinix.My.MySettings
        Get
            Return Global.srvPriviRioValrinix.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Settings as a user fills them, and a fresh working folder for Data.</summary>
    Public Sub Configure()
        With Settings
            .UpgradeSettings = False
            .ServerName = Environment.GetEnvironmentVariable("PGHOST")
            .DBName = Environment.GetEnvironmentVariable("CAISSE_DB")
            .ExportTime = 7
            .TransferPreviousDay = True
            .FTPTransfer = True
            .Compress = False
            .FTPServer = "127.0.0.1"
            .FTPPort = CInt(Environment.GetEnvironmentVariable("FTP_PORT"))
            .FTPUser = Environment.GetEnvironmentVariable("FTP_USER")
            .FTPPass = Environment.GetEnvironmentVariable("FTP_PASS")
            .FTPDirectory = "export"
        End With
        Dim work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
    End Sub

    ''' <summary>Starts the main form as the program does, with the settings of Configure.</summary>
    Public Function StartMain() As FrmMain
        Dim main As New FrmMain()
        main.Show()
        Pump()
        Return main
    End Function

    ''' <summary>Lets the window system's events of the last step arrive, as a message loop would.</summary>
    Public Sub Pump()
        Dim until As DateTime = DateTime.Now.AddMilliseconds(300)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Runs action while a timer hands each modal window that opens to answer, posted so that the
    ''' timer goes on ticking while answer waits in a window of its own.
    ''' </summary>
    Public Sub Answering(answer As Action(Of Form), action As Action)
        Dim seen As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then f.BeginInvoke(answer, f)
                    Next
                End Sub
            timer.Start()
            action()
        End Using
    End Sub

    ''' <summary>Answers each message box by closing it, and returns their captions.</summary>
    Public Function MessageCaptions(action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Answering(Sub(f)
                      captions.Add(f.Text)
                      f.Close()
                  End Sub, action)
        Return captions
    End Function

    Public Function Log(main As FrmMain) As String
        Return main.txtOutput.Text
    End Function

    Public Sub CallPrivate(main As FrmMain, name As String)
        GetType(FrmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)
    End Sub

    ''' <summary>Leaves one caisse record for each of the given days in the table.</summary>
    Public Sub SetCaisses(ParamArray days() As DateTime)
        Dim connString As New NpgsqlConnectionStringBuilder With {.Host = Settings.ServerName, .Database = Settings.DBName}
        Using conn As New NpgsqlConnection(connString.ConnectionString)
            conn.Open()
            Using cmd As New NpgsqlCommand("DELETE FROM caisse", conn)
                cmd.ExecuteNonQuery()
            End Using
            For i As Integer = 0 To days.Length - 1
                Using cmd As New NpgsqlCommand("INSERT INTO caisse (date_caisse, numero_caisse, montant) VALUES (@day, @numero, 10.50)", conn)
                    cmd.Parameters.AddWithValue("day", NpgsqlTypes.NpgsqlDbType.Date, days(i))
                    cmd.Parameters.AddWithValue("numero", i + 1)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub
End Module
