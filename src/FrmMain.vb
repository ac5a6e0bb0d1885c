' Runs a tray-resident form that generates an export once a day at a configured hour, and also on
' demand for a date the user picks. On load it migrates the settings, asks for settings if no FTP
' password is stored, creates the Data folder, starts the timer and hides to the tray. Each
' generation stops the timer, calls CaisseExport.Generate, and logs the outcome to txtOutput. It
' brings the window up on failure and then re-arms the timer for the next occurrence of the hour.
' Closing hides the form unless _forceClose was set by the exit menu, a session end or a cancelled
' first setup.
Imports System.IO
Imports Syvoza.slTools


Public Class FrmMain

    ''' <summary>
    ''' When True, frmMain_Closing lets the form close instead of cancelling the close and hiding
    ''' it.
    ''' </summary>
    Private _forceClose As Boolean = False
    Private WithEvents _exportTimer As New Timer
    ''' <summary>
    ''' Windows query-end-session message number, checked in WndProc.
    ''' </summary>
    Private Shared WM_QUERYENDSESSION As Int32 = 17

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        Me.notifyIcon.Icon = Me.Icon
        Me.Text = "Syvoza Exportation PelnoRia - Valrinix"
        Me.notifyIcon.Text = "Export PelnoRia - Valrinix"

        ' My.Settings.Upgrade copies values saved by a previous application version; clearing the
        ' flag and saving stops it from running again on later starts.
        If My.Settings.UpgradeSettings Then
            My.Settings.Upgrade()
            My.Settings.UpgradeSettings = False
            My.Settings.Save()
        End If

        ' An empty FTP password means the settings were never filled in. Cancelling the dialog
        ' exits, and Return skips the rest of Load.
        If My.Settings.FTPPass.Length = 0 Then
            If frmSettings.ShowDialog() = DialogResult.Cancel Then
                _forceClose = True
                Application.Exit()
                Return
            End If
        End If

        ' Relative path, so the folder is created under the current working directory.
        If Not Directory.Exists("Data") Then Directory.CreateDirectory("Data")

        AddOutput("Serveur démarré")

        StartTimer()

        notifyIcon.Visible = True
        Me.Hide()
    End Sub

    Private Sub StartTimer()
        ' ExportTime is a whole hour of the day, for example 6 gives 06:00.
        Dim targetTime As New TimeSpan(My.Settings.ExportTime, 0, 0)
        ' The delay is below one day (86,400,000 ms), so it fits in an Int32.
        _exportTimer.Interval = CInt(MillisecondsToNextTargetTime(targetTime))
        _exportTimer.Start()
    End Sub

    Private Function MillisecondsToNextTargetTime(ByVal targetTime As TimeSpan) As Double
        Dim targetTimeCurrentDay As DateTime = DateTime.Today.Add(targetTime)

        ' Example: at 07:30 with a 06:00 target, the next run is tomorrow at 06:00, 22.5 hours or
        ' 81,000,000 ms away.
        If DateTime.Now > targetTimeCurrentDay Then
            targetTimeCurrentDay = targetTimeCurrentDay.AddDays(1)
        End If

        AddOutput("Prochaine génération : " & targetTimeCurrentDay.ToString)


        Return targetTimeCurrentDay.Subtract(DateTime.Now).TotalMilliseconds
    End Function

    Private Sub LaunchGenerationAtDate()
        Using fd = New frmEnterDate()
            ' Generation runs only on OK, for the date the dialog returns in Result.
            If fd.ShowDialog(Now) = DialogResult.OK Then LaunchGeneration(fd.Result)
        End Using
    End Sub

    Private Sub TimerTick() Handles _exportTimer.Tick

        Dim dateGen As DateTime
        ' With TransferPreviousDay, a tick on the 15th generates the 14th.
        If My.Settings.TransferPreviousDay Then
            dateGen = Now.AddDays(-1).Date

        Else
            dateGen = Now.Date
        End If

        LaunchGeneration(dateGen)
    End Sub

    Private Sub LaunchGeneration(dateGen As DateTime)
        Dim errMess As String = ""


        AddOutput("Début de la génération des caisses du {0:d}", dateGen)
        ' Stopping the timer keeps it from ticking again during a run. StartTimer afterwards
        ' re-arms it from the current time whatever the outcome, including after manual runs.
        _exportTimer.Stop()
        ' On a False result, the text left in errMess is logged and the window is shown.
        If Not CaisseExport.Generate(dateGen, errMess) Then
            AddOutput("ERREUR RENCONTREE !")
            AddOutput(errMess)
            MaxMe()

        Else
            AddOutput("Fin de la génération des caisses")
        End If

        StartTimer()
    End Sub

    Private Sub AddOutput(str As String)
        ' Each entry is stamped with the full date and short time ("f" format).
        txtOutput.Text &= String.Format("{0:f} - {1}" & vbCrLf, Now, str)
    End Sub

    ''' <summary>
    ''' Formats first, for example AddOutput("Début {0:d}", dateGen), then delegates to the
    ''' single-string overload.
    ''' </summary>
    Public Sub AddOutput(formatStr As String, ParamArray args() As Object)
        AddOutput(String.Format(formatStr, args))
    End Sub

    Private Sub ResizeWindow()
        If WindowState = FormWindowState.Minimized Then
            Me.Hide()
            notifyIcon.Visible = True
        End If
    End Sub

    Private Sub MaxMe()
        Me.Show()

        ' Only a minimised window is restored and centred. A normal or maximised one is just
        ' shown.
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
            Me.CenterToScreen()
            Me.Activate()
        End If
        notifyIcon.Visible = False

        ' Moves the caret to the end so the newest log lines are visible.
        txtOutput.SelectionStart = txtOutput.TextLength
        txtOutput.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Downloads fileName into the update subfolder, and returns True only when a non-empty file
    ''' arrived. Empty results and files left by a failed download are deleted.
    ''' </summary>
    Private Function UpdateModule(fileName As String) As Boolean

        Dim sourceUri As String = String.Format("{0}/transfer/ExtMod/{1}", cTools.SyvozaInfoURL(), fileName)
        Dim localURI As String = String.Format("{0}\update\{1}", Application.StartupPath, fileName)

        Try
            ' Removing the old copy first means the File.Exists check below reflects only this
            ' download.
            If File.Exists(localURI) Then File.Delete(localURI)
            ' Arguments: empty credentials, progress UI shown, 10000 ms timeout, overwrite
            ' allowed.
            My.Computer.Network.DownloadFile(sourceUri, localURI,
                                             "", "", True, 10000, True)


            If File.Exists(localURI) Then
                If My.Computer.FileSystem.GetFileInfo(localURI).Length = 0 Then
                    File.Delete(localURI)
                Else
                    txtOutput.Text &= String.Format("{0:f} - Transfert de {1} réussi." & vbCrLf, Now, fileName)
                    Return True
                End If
            End If
        Catch ex As Exception
            SyvozaMessage.Show("Une erreur s'est produite durant le transfert du fichier:", ex.Message,
                    "Mise à jour extension")
            If File.Exists(localURI) Then File.Delete(localURI)
        End Try

        Return False
    End Function

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Setting the flag lets frmMain_Closing allow the close, so the form does not cancel the
        ' session ending.
        If m.Msg = WM_QUERYENDSESSION Then
            _forceClose = True
        End If

        MyBase.WndProc(m)
    End Sub


    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Unless an exit or session end was requested, closing only minimises and hides the form to
        ' the tray, here rather than in Resize, which Mono does not raise for a change of state.
        If Not _forceClose Then
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
            notifyIcon.Visible = True
            e.Cancel = True
        Else
            Me.notifyIcon.Visible = False
        End If
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ResizeWindow()
    End Sub

    Private Sub mnuTrayExit_Click(sender As Object, e As EventArgs) Handles mnuTrayExit.Click
        _forceClose = True
        Me.Close()
    End Sub

    Private Sub notifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles notifyIcon.DoubleClick
        MaxMe()
    End Sub

    Private Sub mnuTrayShow_Click(sender As Object, e As EventArgs) Handles mnuTrayShow.Click
        MaxMe()
    End Sub

    Private Sub mnuTrayPublish_Click(sender As Object, e As EventArgs) Handles mnuTrayPublish.Click
        LaunchGenerationAtDate()
    End Sub

    Private Sub mnuTrayUpdate_Click(sender As Object, e As EventArgs) Handles mnuTrayUpdate.Click
        ' The module is only placed in the update folder, so the user is told to move it by hand.
        If UpdateModule("srvPriviRioValrinix.exe") Then
            SyvozaMessage.Show("Les fichiers doivent être déplacés depuis le répertoire Update",
                    "Mise à jour extension", SyvozaMessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub mnuTraySettings_Click(sender As Object, e As EventArgs) Handles mnuTraySettings.Click
        ' Stopping before the dialog and restarting after it means a changed ExportTime takes
        ' effect at once.
        _exportTimer.Stop()
        frmSettings.ShowDialog()
        StartTimer()
    End Sub
End Class
