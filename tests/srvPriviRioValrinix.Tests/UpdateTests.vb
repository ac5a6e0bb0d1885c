''' <summary>
''' Drives the tray's update item against the web server folder under WWW_ROOT, whose file is
''' expected in the update folder beside the program. A successful download is logged and shows one
''' message box. An empty served file, or an unreachable info server, must leave no file behind.
''' </summary>
Public Class UpdateTests

    Private Shared ReadOnly Served As String = Path.Combine(Environment.GetEnvironmentVariable("WWW_ROOT"), "transfer", "ExtMod", "srvPriviRioValrinix.exe")
    Private Shared ReadOnly Downloaded As String = Path.Combine(Application.StartupPath, "update", "srvPriviRioValrinix.exe")

    <Fact>
    Public Sub Mise_a_jour_downloads_the_new_build_into_update()
        Configure()
        ' Random bytes ensure the comparison cannot match a file left by an earlier run.
        Dim build As Byte() = Guid.NewGuid().ToByteArray()
        File.WriteAllBytes(Served, build)
        Using main As FrmMain = StartMain()
            Dim captions = MessageCaptions(Sub() main.mnuTrayUpdate.PerformClick())

            Assert.Equal(build, File.ReadAllBytes(Downloaded))
            Assert.Contains("Transfert de srvPriviRioValrinix.exe réussi.", Log(main))
            Assert.Equal({"Mise à jour extension"}, captions)
        End Using
    End Sub

    <Fact>
    Public Sub A_failed_or_empty_download_leaves_no_file()
        Configure()
        Dim infoUrl As String = Environment.GetEnvironmentVariable("SYVOZA_INFO_URL")
        Using main As FrmMain = StartMain()
            ' An empty build must produce no message box and no downloaded file.
            File.WriteAllBytes(Served, {})
            Assert.Empty(MessageCaptions(Sub() main.mnuTrayUpdate.PerformClick()))
            Assert.False(File.Exists(Downloaded))

            File.WriteAllBytes(Served, {1, 2, 3})
            ' This points the info URL at an address where the download fails, which yields one
            ' message box.
            Environment.SetEnvironmentVariable("SYVOZA_INFO_URL", "http://127.0.0.1:9")
            Try
                Assert.Equal({"Mise à jour extension"}, MessageCaptions(Sub() main.mnuTrayUpdate.PerformClick()))
            Finally
                ' The URL is restored in Finally so that later tests reach the usual server even
                ' if the assertion fails.
                Environment.SetEnvironmentVariable("SYVOZA_INFO_URL", infoUrl)
            End Try
            Assert.False(File.Exists(Downloaded))
            Assert.DoesNotContain("réussi", Log(main))
        End Using
    End Sub
End Class
