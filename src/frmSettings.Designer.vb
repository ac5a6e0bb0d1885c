<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btOK = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbSameDay = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.dbName = New System.Windows.Forms.TextBox()
        Me.chkTransferFTP = New System.Windows.Forms.CheckBox()
        Me.rbPreviousDay = New System.Windows.Forms.RadioButton()
        Me.txtFTPPort = New System.Windows.Forms.TextBox()
        Me.txtFTPDirectory = New System.Windows.Forms.TextBox()
        Me.chkCompress = New System.Windows.Forms.CheckBox()
        Me.txtFTPPass = New System.Windows.Forms.TextBox()
        Me.txtFTPUser = New System.Windows.Forms.TextBox()
        Me.txtFTPServer = New System.Windows.Forms.TextBox()
        Me.txtHeure = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(433, 475)
        Me.btOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(112, 35)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "Valider"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(293, 475)
        Me.btCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(112, 35)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "Annuler"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Adresse IP"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 106)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Nom d'utilisateur"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 146)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Mot de passe"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtFTPPort)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtFTPDirectory)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkCompress)
        Me.GroupBox1.Controls.Add(Me.txtFTPPass)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtFTPUser)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtFTPServer)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 176)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(410, 275)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Serveur FTP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 189)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Répertoire"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbPreviousDay)
        Me.GroupBox2.Controls.Add(Me.rbSameDay)
        Me.GroupBox2.Location = New System.Drawing.Point(323, 66)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(209, 99)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Caisses à exporter"
        '
        'rbSameDay
        '
        Me.rbSameDay.AutoSize = True
        Me.rbSameDay.Location = New System.Drawing.Point(24, 28)
        Me.rbSameDay.Name = "rbSameDay"
        Me.rbSameDay.Size = New System.Drawing.Size(142, 24)
        Me.rbSameDay.TabIndex = 0
        Me.rbSameDay.Text = "Caisses du jour"
        Me.rbSameDay.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 96)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Heure de publication:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 60)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 20)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Nom de la base:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 24)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Serveur:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 70)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Port"
        '
        'txtServerName
        '
        Me.txtServerName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ServerName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtServerName.Location = New System.Drawing.Point(180, 21)
        Me.txtServerName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(216, 26)
        Me.txtServerName.TabIndex = 19
        Me.txtServerName.Text = My.MySettings.Default.ServerName
        '
        'dbName
        '
        Me.dbName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "DBName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dbName.Location = New System.Drawing.Point(180, 57)
        Me.dbName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dbName.Name = "dbName"
        Me.dbName.Size = New System.Drawing.Size(99, 26)
        Me.dbName.TabIndex = 17
        Me.dbName.Text = My.MySettings.Default.DBName
        '
        'chkTransferFTP
        '
        Me.chkTransferFTP.AutoSize = True
        Me.chkTransferFTP.Checked = My.MySettings.Default.FTPTransfer
        Me.chkTransferFTP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTransferFTP.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "FTPTransfer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkTransferFTP.Location = New System.Drawing.Point(17, 141)
        Me.chkTransferFTP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTransferFTP.Name = "chkTransferFTP"
        Me.chkTransferFTP.Size = New System.Drawing.Size(232, 24)
        Me.chkTransferFTP.TabIndex = 15
        Me.chkTransferFTP.Text = "Transférer après génération"
        Me.chkTransferFTP.UseVisualStyleBackColor = True
        '
        'rbPreviousDay
        '
        Me.rbPreviousDay.AutoSize = True
        Me.rbPreviousDay.Checked = My.MySettings.Default.TransferPreviousDay
        Me.rbPreviousDay.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "TransferPreviousDay", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbPreviousDay.Location = New System.Drawing.Point(24, 58)
        Me.rbPreviousDay.Name = "rbPreviousDay"
        Me.rbPreviousDay.Size = New System.Drawing.Size(166, 24)
        Me.rbPreviousDay.TabIndex = 1
        Me.rbPreviousDay.TabStop = True
        Me.rbPreviousDay.Text = "Caisses de la veille"
        Me.rbPreviousDay.UseVisualStyleBackColor = True
        '
        'txtFTPPort
        '
        Me.txtFTPPort.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FTPPort", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtFTPPort.Location = New System.Drawing.Point(207, 65)
        Me.txtFTPPort.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFTPPort.Name = "txtFTPPort"
        Me.txtFTPPort.Size = New System.Drawing.Size(148, 26)
        Me.txtFTPPort.TabIndex = 17
        Me.txtFTPPort.Text = My.MySettings.Default.FTPPort
        '
        'txtFTPDirectory
        '
        Me.txtFTPDirectory.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FTPDirectory", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtFTPDirectory.Location = New System.Drawing.Point(207, 184)
        Me.txtFTPDirectory.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFTPDirectory.Name = "txtFTPDirectory"
        Me.txtFTPDirectory.Size = New System.Drawing.Size(148, 26)
        Me.txtFTPDirectory.TabIndex = 15
        Me.txtFTPDirectory.Text = My.MySettings.Default.FTPDirectory
        '
        'chkCompress
        '
        Me.chkCompress.AutoSize = True
        Me.chkCompress.Checked = My.MySettings.Default.Compress
        Me.chkCompress.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Compress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCompress.Location = New System.Drawing.Point(24, 232)
        Me.chkCompress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCompress.Name = "chkCompress"
        Me.chkCompress.Size = New System.Drawing.Size(258, 24)
        Me.chkCompress.TabIndex = 13
        Me.chkCompress.Text = "Compression des données (zip)"
        Me.chkCompress.UseVisualStyleBackColor = True
        '
        'txtFTPPass
        '
        Me.txtFTPPass.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FTPPass", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtFTPPass.Location = New System.Drawing.Point(207, 141)
        Me.txtFTPPass.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFTPPass.Name = "txtFTPPass"
        Me.txtFTPPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTPPass.Size = New System.Drawing.Size(148, 26)
        Me.txtFTPPass.TabIndex = 11
        Me.txtFTPPass.Text = My.MySettings.Default.FTPPass
        '
        'txtFTPUser
        '
        Me.txtFTPUser.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FTPUser", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtFTPUser.Location = New System.Drawing.Point(207, 101)
        Me.txtFTPUser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFTPUser.Name = "txtFTPUser"
        Me.txtFTPUser.Size = New System.Drawing.Size(148, 26)
        Me.txtFTPUser.TabIndex = 10
        Me.txtFTPUser.Text = My.MySettings.Default.FTPUser
        '
        'txtFTPServer
        '
        Me.txtFTPServer.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FTPServer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtFTPServer.Location = New System.Drawing.Point(207, 29)
        Me.txtFTPServer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFTPServer.Name = "txtFTPServer"
        Me.txtFTPServer.Size = New System.Drawing.Size(148, 26)
        Me.txtFTPServer.TabIndex = 9
        Me.txtFTPServer.Text = My.MySettings.Default.FTPServer
        '
        'txtHeure
        '
        Me.txtHeure.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ExportTime", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtHeure.Location = New System.Drawing.Point(180, 93)
        Me.txtHeure.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtHeure.Name = "txtHeure"
        Me.txtHeure.Size = New System.Drawing.Size(99, 26)
        Me.txtHeure.TabIndex = 8
        Me.txtHeure.Text = My.MySettings.Default.ExportTime
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(558, 530)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtServerName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dbName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkTransferFTP)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtHeure)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.Text = "Paramètres d'exportation"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHeure As System.Windows.Forms.TextBox
    Friend WithEvents txtFTPServer As System.Windows.Forms.TextBox
    Friend WithEvents txtFTPUser As System.Windows.Forms.TextBox
    Friend WithEvents txtFTPPass As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCompress As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTransferFTP As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbPreviousDay As System.Windows.Forms.RadioButton
    Friend WithEvents rbSameDay As System.Windows.Forms.RadioButton
    Friend WithEvents dbName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFTPDirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFTPPort As System.Windows.Forms.TextBox
End Class
