' Backs up and restores one fixed database on the local SQL Server through SMO, with one button
' for each operation. Each operation connects to localhost, sets up an SMO Backup or Restore,
' attaches the same progress and completion handlers, then runs the call synchronously. The shared
' _ActionPrefix field is set before each run so that both handlers label the status text with the
' current operation.
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Public Class Form1
    ''' <summary>
    ''' Both event handlers read this field, and each Perform method overwrites it before starting.
    ''' </summary>
    Private _ActionPrefix As String = "Backup"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PerformBackup()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PerformRestore()
    End Sub

    ''' <summary>
    ''' Picks a file name that does not exist yet: first prefix.bak, then prefix_1.bak, prefix_2.bak
    ''' and so on. For example, if Sample.bak and Sample_1.bak both exist, it returns Sample_2.bak.
    ''' </summary>
    Private Function GetBackupFileName(ByVal prefix As String) As String
        Dim dir As String = "c:\temp\"
        Dim fn As String = dir & prefix & ".bak"

        Dim i As Integer = 1

        If System.IO.File.Exists(fn) Then

            Do While True
                fn = dir & prefix & "_" & i.ToString() & ".bak"
                If Not System.IO.File.Exists(fn) Then
                    Exit Do
                End If
                i += 1
            Loop
        End If

        Return fn
    End Function
    Private Sub HandleComplete(ByVal sender As Object, ByVal e As Microsoft.SqlServer.Management.Common.ServerMessageEventArgs)
        lblMsg.Text = _ActionPrefix & " completed..."
        prgProgress.Value = 100
    End Sub
    Private Sub HandleProgress(ByVal sender As Object, ByVal e As Microsoft.SqlServer.Management.Smo.PercentCompleteEventArgs)

        ' Refresh repaints the label at once, because the SMO call runs on the UI thread and holds
        ' back normal repaints.
        lblMsg.Text = "Performing " & _ActionPrefix & ", please wait..."
        lblMsg.Refresh()
        prgProgress.Value = e.Percent

    End Sub

    Private Sub PerformBackup()
        Dim serv As New Microsoft.SqlServer.Management.Common.ServerConnection("localhost")
        Dim daserver As New Microsoft.SqlServer.Management.Smo.Server(serv)
        Dim dabackup As New Backup


        'Initialize the process
        _ActionPrefix = "Backup"
        dabackup.Action = BackupActionType.Database
        dabackup.Database = "StrataFrameSample"
        ' Initialize overwrites any backup sets already in the target file instead of appending to
        ' them.
        dabackup.Initialize = True
        dabackup.Checksum = True
        dabackup.ContinueAfterError = True
        dabackup.Incremental = False
        dabackup.LogTruncation = BackupTruncateLogType.Truncate
        ' Each run writes to a new file from GetBackupFileName, so earlier backups are kept.
        dabackup.Devices.Add(New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(GetBackupFileName("StrataFrameSample"), Microsoft.SqlServer.Management.Smo.DeviceType.File))


        AddHandler dabackup.PercentComplete, AddressOf HandleProgress
        AddHandler dabackup.Complete, AddressOf HandleComplete

        dabackup.SqlBackup(daserver)

    End Sub
    Private Sub PerformRestore()
        ' Cancelling the dialog stops before any server connection is made.
        If selectBAKFile.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        Dim serv As New Microsoft.SqlServer.Management.Common.ServerConnection("localhost")
        Dim daserver As New Microsoft.SqlServer.Management.Smo.Server(serv)

        Dim darestore As New Restore

        _ActionPrefix = "Restore"
        'Initialize the process
        darestore.Database = "StrataFrameSample"
        darestore.ReplaceDatabase = True
        ' Raises PercentComplete at every 10 percent of progress.
        darestore.PercentCompleteNotification = 10

        ' Ends existing connections so the database can be replaced; this is skipped when the
        ' database does not exist yet.
        If Not daserver.Databases("StrataFrameSample") Is Nothing Then
            daserver.KillAllProcesses("StrataFrameSample")
        End If

        darestore.Devices.AddDevice(selectBAKFile.FileName(), Microsoft.SqlServer.Management.Smo.DeviceType.File)
        AddHandler darestore.PercentComplete, AddressOf HandleProgress
        AddHandler darestore.Complete, AddressOf HandleComplete

        darestore.SqlRestore(daserver)

    End Sub
End Class
