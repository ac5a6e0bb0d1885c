''' <summary>
''' Checks the main form's life cycle: the start-up log and the tray icon, quitting on a first run
''' whose settings are cancelled, the validation of the export hour in the settings dialog, and
''' closing to the tray versus Quitter. NextGeneration rebuilds the expected "next generation" log
''' line from the current clock.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' The expected target moves to tomorrow once today's hour has passed. For example, at 09:00
    ''' with hour 7 the target is tomorrow 07:00, and at 06:00 it is today 07:00. ToString uses the
    ''' current culture, as the form's log does.
    ''' </summary>
    Private Shared Function NextGeneration(hour As Integer) As String
        Dim target As DateTime = DateTime.Today.AddHours(hour)
        If DateTime.Now > target Then target = target.AddDays(1)
        Return "Prochaine génération : " & target.ToString()
    End Function

    <Fact>
    Public Sub Start_logs_arms_the_timer_and_goes_to_the_tray()
        Configure()
        Using main As FrmMain = StartMain()
            Assert.Contains("Serveur démarré", Log(main))
            ' The 7 is the ExportTime that Configure sets.
            Assert.Contains(NextGeneration(7), Log(main))
            Assert.True(Directory.Exists("Data"))
            Assert.True(main.notifyIcon.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub First_run_without_password_quits_when_the_settings_are_cancelled()
        Configure()
        ' An empty FTP password opens the settings dialog during Load, and cancelling it must
        ' close the form before anything is logged.
        Settings.FTPPass = ""
        Dim main As New FrmMain()
        Answering(Sub(f) DirectCast(f, frmSettings).btCancel.PerformClick(),
                  Sub()
                      Try
                          main.Show()
                      Catch ex As ObjectDisposedException
                          ' Show goes on with the form that its Load has closed, as the program's message loop does.
                      End Try
                  End Sub)
        Assert.True(main.IsDisposed)
        Assert.DoesNotContain("Serveur démarré", Log(main))
    End Sub

    <Fact>
    Public Sub Settings_reject_a_bad_hour_and_keep_the_dialog_open_then_save_a_good_one()
        Configure()
        Using main As FrmMain = StartMain()
            Dim captions As New List(Of String)
            Dim closedAt As String = Nothing
            Answering(Sub(f)
                          ' Any window other than the settings dialog is an error message box, so
                          ' its caption is recorded and it is closed.
                          Dim dialog = TryCast(f, frmSettings)
                          If dialog Is Nothing Then
                              captions.Add(f.Text)
                              f.Close()
                              Return
                          End If
                          ' Only the first closing is recorded, capturing the hour that was
                          ' finally accepted.
                          AddHandler dialog.FormClosed, Sub() If closedAt Is Nothing Then closedAt = dialog.txtHeure.Text
                          ' The values "0", "24", "abc" and "" are each expected to be rejected
                          ' with one message, four in all, and "8" to be accepted.
                          For Each hour As String In {"0", "24", "abc", "", "8"}
                              Try
                                  dialog.txtHeure.Text = hour
                              Catch ex As ArgumentException
                                  ' Mono's binding throws on text that it can't parse, and the text stays, as typed text does.
                              End Try
                              dialog.btOK.PerformClick()
                              ' Stops once the dialog has closed, so the button of a closed form
                              ' is not clicked again.
                              If closedAt IsNot Nothing Then Exit For
                          Next
                      End Sub,
                      Sub() main.mnuTraySettings.PerformClick())

            Assert.Equal("8", closedAt)
            Assert.Equal(Enumerable.Repeat("Erreur de saisie", 4), captions)
            ' Reload reads the stored settings back, proving that the hour was saved and not only
            ' held in memory.
            Settings.Reload()
            Assert.Equal(8, Settings.ExportTime)
            ' The timer is rearmed with the new hour.
            Assert.Contains(NextGeneration(8), Log(main))
        End Using
    End Sub

    <Fact>
    Public Sub Closing_hides_to_the_tray_and_Quitter_ends()
        Configure()
        Using main As FrmMain = StartMain()
            main.mnuTrayShow.PerformClick()
            Pump()
            Assert.True(main.Visible)
            Assert.False(main.notifyIcon.Visible)

            ' Closing the window only hides it to the tray; the form is not disposed.
            main.Close()
            Pump()
            Assert.False(main.IsDisposed)
            Assert.False(main.Visible)
            Assert.True(main.notifyIcon.Visible)

            ' Only Quitter really ends the form.
            main.mnuTrayExit.PerformClick()
            Assert.True(main.IsDisposed)
        End Using
    End Sub
End Class
