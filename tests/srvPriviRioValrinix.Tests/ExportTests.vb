''' <summary>
''' Drives the tray's publish menu and the date dialog the way a user would, then checks the log,
''' the CSV in Data, and the zip that lands under the FTP server's root. Each test first calls
''' Configure, which resets the settings and moves into a fresh working folder, so files from one
''' test never reach another. The cases covered are a full publish with Compress on, a cancelled
''' dialog, a database that does not exist, and the timer run, whose chosen day depends on
''' TransferPreviousDay.
''' </summary>
Public Class ExportTests

    ''' <summary>
    ''' This is the FTPDirectory "export" that Configure sets, joined to the FTP server's root
    ''' folder taken from FTP_ROOT.
    ''' </summary>
    Private Shared ReadOnly FtpExport As String = Path.Combine(Environment.GetEnvironmentVariable("FTP_ROOT"), "export")

    ''' <summary>
    ''' Returns whether any modal window opened at all, so a test can tell the dialog really came
    ''' up. Every modal window is cast to frmEnterDate, so any other kind of window would fail the
    ''' cast inside the posted call.
    ''' </summary>
    Private Shared Function Publish(main As FrmMain, answer As Action(Of frmEnterDate)) As Boolean
        Dim shown As Boolean
        Answering(Sub(f)
                      shown = True
                      answer(DirectCast(f, frmEnterDate))
                  End Sub,
                  Sub() main.mnuTrayPublish.PerformClick())
        Return shown
    End Function

    <Fact>
    Public Sub Publish_exports_the_chosen_day_zips_it_and_sends_it_by_FTP()
        Configure()
        Settings.Compress = True
        Dim day As New DateTime(2026, 3, 14)
        ' The next day's record must be left out by the query's date filter, so exactly one data
        ' line is expected.
        SetCaisses(day, day.AddDays(1))
        ' Deleting the old zip first means the byte comparison below cannot pass on a file left by
        ' an earlier run.
        File.Delete(Path.Combine(FtpExport, "caisses_20260314.zip"))

        Using main As FrmMain = StartMain()
            Dim preset As DateTime
            Publish(main, Sub(dialog)
                              preset = dialog.dtpDate.Value
                              ' The time of 15:00 shows that Result keeps only the day, so the
                              ' file is still named caisses_20260314.
                              dialog.dtpDate.Value = day.AddHours(15)
                              dialog.btOK.PerformClick()
                          End Sub)

            Assert.Equal(DateTime.Today, preset.Date)
            ' The format {0:d} gives the current culture's short date, matching the form's log
            ' text.
            Assert.Contains("Début de la génération des caisses du " & String.Format("{0:d}", day), Log(main))
            Assert.Contains("Fin de la génération des caisses", Log(main))
            Dim lines As String() = File.ReadAllLines(Path.Combine("Data", "caisses_20260314.csv"))
            Assert.Equal("id;date_caisse;numero_caisse;montant", lines(0))
            ' Everything up to the first ';' is dropped, which removes the id the database
            ' assigns. What remains must be the ISO date, numero 1 and 10.50 written with the
            ' invariant '.'.
            Assert.Equal({"2026-03-14;1;10.50"}, lines.Skip(1).Select(Function(l) l.Substring(l.IndexOf(";"c) + 1)))
            ' Identical bytes prove that with Compress on, the zip was uploaded rather than the
            ' CSV.
            Assert.Equal(File.ReadAllBytes(Path.Combine("Data", "caisses_20260314.zip")),
                         File.ReadAllBytes(Path.Combine(FtpExport, "caisses_20260314.zip")))
        End Using
    End Sub

    <Fact>
    Public Sub Publish_cancelled_generates_nothing()
        Configure()
        Using main As FrmMain = StartMain()
            ' Publish returns True, which proves the dialog did open before it was cancelled. Data
            ' exists from start-up but stays empty.
            Assert.True(Publish(main, Sub(dialog) dialog.btCancel.PerformClick()))
            Assert.DoesNotContain("Début de la génération", Log(main))
            Assert.Empty(Directory.GetFiles("Data"))
        End Using
    End Sub

    <Fact>
    Public Sub A_failed_export_is_logged_and_brings_the_window_up()
        Configure()
        ' An unknown database makes the export fail when it connects, and the test expects that
        ' name to appear in the logged error.
        Settings.DBName = "no_such_base"
        Using main As FrmMain = StartMain()
            Publish(main, Sub(dialog) dialog.btOK.PerformClick())
            Assert.Contains("ERREUR RENCONTREE !", Log(main))
            Assert.Contains("no_such_base", Log(main))
            Assert.DoesNotContain("Fin de la génération", Log(main))
            Assert.True(main.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub The_timer_exports_yesterday_with_TransferPreviousDay_and_today_without()
        Configure()
        ' With FTPTransfer off, only the local files are checked.
        Settings.FTPTransfer = False
        SetCaisses(DateTime.Today.AddDays(-1), DateTime.Today)
        Using main As FrmMain = StartMain()
            For Each previousDay As Boolean In {True, False}
                Settings.TransferPreviousDay = previousDay
                Dim day As DateTime = If(previousDay, DateTime.Today.AddDays(-1), DateTime.Today)
                ' TimerTick is private, so it is reached through reflection.
                CallPrivate(main, "TimerTick")
                Dim lines As String() = File.ReadAllLines(Path.Combine("Data", String.Format("caisses_{0:yyyyMMdd}.csv", day)))
                ' The file should hold the header plus one record, because the other day's record
                ' is filtered out.
                Assert.Equal(2, lines.Length)
                Assert.Contains(day.ToString("yyyy-MM-dd"), lines(1))
            Next
            ' One CSV is expected per run and no zip, since Configure leaves Compress off.
            Assert.Equal(2, Directory.GetFiles("Data").Length)
        End Using
    End Sub
End Class
