Imports System.IO
Imports System.IO.Compression
Imports Npgsql

''' <summary>
''' Exports one day's caisse records from the shop database to a file in Data, zips it when
''' Compress is set and sends it by FTP when FTPTransfer is set.
''' </summary>
Module CaisseExport

    Public Function Generate(dateGen As DateTime, ByRef errMess As String) As Boolean
        Try
            Dim fileName As String = Path.Combine("Data", String.Format("caisses_{0:yyyyMMdd}.csv", dateGen))
            ExportDay(dateGen.Date, fileName)

            If My.Settings.Compress Then fileName = Zip(fileName)

            If My.Settings.FTPTransfer Then
                Dim address As String = String.Format("ftp://{0}:{1}/{2}", My.Settings.FTPServer, My.Settings.FTPPort,
                                                      String.Join("/", My.Settings.FTPDirectory.Trim("/"c), Path.GetFileName(fileName)).TrimStart("/"c))
                My.Computer.Network.UploadFile(fileName, address, My.Settings.FTPUser, My.Settings.FTPPass, False, 10000)
            End If
            Return True
        Catch ex As Exception
            errMess = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Writes the day's records, one line each with a header line, separated by ';'.</summary>
    Private Sub ExportDay(day As DateTime, fileName As String)
        ' The settings hold no user or password: the connection is made as the running account.
        Dim connString As New NpgsqlConnectionStringBuilder With {.Host = My.Settings.ServerName, .Database = My.Settings.DBName}

        Using conn As New NpgsqlConnection(connString.ConnectionString),
              cmd As New NpgsqlCommand("SELECT * FROM caisse WHERE date_caisse = @day ORDER BY id", conn)
            cmd.Parameters.AddWithValue("day", NpgsqlTypes.NpgsqlDbType.Date, day)
            conn.Open()

            Using reader = cmd.ExecuteReader(), writer As New StreamWriter(fileName, False)
                Dim values(reader.FieldCount - 1) As String
                For i As Integer = 0 To reader.FieldCount - 1
                    values(i) = reader.GetName(i)
                Next
                writer.WriteLine(String.Join(";", values))

                While reader.Read()
                    For i As Integer = 0 To reader.FieldCount - 1
                        Dim value As Object = reader.GetValue(i)
                        values(i) = If(TypeOf value Is DateTime, CDate(value).ToString("yyyy-MM-dd"),
                                       Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                    Next
                    writer.WriteLine(String.Join(";", values))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>Zips the file beside itself and returns the zip's name.</summary>
    Private Function Zip(fileName As String) As String
        Dim zipName As String = Path.ChangeExtension(fileName, ".zip")
        If File.Exists(zipName) Then File.Delete(zipName)
        Using archive = ZipFile.Open(zipName, ZipArchiveMode.Create)
            archive.CreateEntryFromFile(fileName, Path.GetFileName(fileName))
        End Using
        Return zipName
    End Function
End Module
