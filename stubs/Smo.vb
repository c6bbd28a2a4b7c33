' Stand-in for SQL Server on localhost and for the SMO calls that drive it, with only the members
' that Form1.vb calls. The server keeps each database NAME as the file NAME.mdf in the working
' folder; a backup or a restore copies that file in steps, on the calling thread.

Namespace Microsoft.SqlServer.Management.Common
    ''' <summary>A connection to the one server that is stood in for, the one on localhost.</summary>
    Public Class ServerConnection
        Public Sub New(ByVal serverInstance As String)
        End Sub
    End Class

    Public Class ServerMessageEventArgs
        Inherits EventArgs
    End Class
End Namespace

Namespace Microsoft.SqlServer.Management.Smo
    Public Enum DeviceType
        File
    End Enum

    Public Enum BackupActionType
        Database
    End Enum

    Public Enum BackupTruncateLogType
        Truncate
    End Enum

    Public Class PercentCompleteEventArgs
        Inherits EventArgs
        Public ReadOnly Property Percent As Integer

        Public Sub New(ByVal percent As Integer)
            Me.Percent = percent
        End Sub
    End Class

    Public Class Database
    End Class

    Public Class Server
        Public Sub New(ByVal connection As Common.ServerConnection)
        End Sub

        ''' <summary>The database of that name, or Nothing where the server has none.</summary>
        Public ReadOnly Property Databases(ByVal name As String) As Database
            Get
                If File.Exists(DatabaseFile(name)) Then Return New Database()
                Return Nothing
            End Get
        End Property

        Public Sub KillAllProcesses(ByVal databaseName As String)
            ' The stand-in keeps no connections to a database, so there are none to end.
        End Sub

        Friend Function DatabaseFile(ByVal name As String) As String
            Return Path.Combine(Environment.CurrentDirectory, name & ".mdf")
        End Function
    End Class

    Public Class BackupDeviceItem
        Public ReadOnly Property Name As String

        ''' <summary>The device is the file of that name: File is the only type stood in for.</summary>
        Public Sub New(ByVal name As String, ByVal deviceType As DeviceType)
            Me.Name = name
        End Sub
    End Class

    Public Class BackupDeviceList
        Inherits List(Of BackupDeviceItem)

        Public Sub AddDevice(ByVal name As String, ByVal deviceType As DeviceType)
            Add(New BackupDeviceItem(name, deviceType))
        End Sub
    End Class

    Public MustInherit Class BackupRestoreBase
        Public Property Database As String
        Public Property PercentCompleteNotification As Integer = 10
        Public ReadOnly Property Devices As New BackupDeviceList

        Public Event PercentComplete(ByVal sender As Object, ByVal e As PercentCompleteEventArgs)
        Public Event Complete(ByVal sender As Object, ByVal e As Common.ServerMessageEventArgs)

        ''' <summary>
        ''' Copies the file source to target in steps of PercentCompleteNotification percent,
        ''' raising PercentComplete after each step and Complete at the end.
        ''' </summary>
        Protected Sub CopyInSteps(ByVal source As String, ByVal target As String)
            Dim data As Byte() = File.ReadAllBytes(source)
            Using output As New FileStream(target, FileMode.Create)
                Dim written As Integer = 0
                For percent As Integer = PercentCompleteNotification To 100 Step PercentCompleteNotification
                    Dim upTo As Integer = CInt(CLng(data.Length) * percent \ 100)
                    output.Write(data, written, upTo - written)
                    written = upTo
                    RaiseEvent PercentComplete(Me, New PercentCompleteEventArgs(percent))
                Next
                output.Write(data, written, data.Length - written)
            End Using
            RaiseEvent Complete(Me, New Common.ServerMessageEventArgs())
        End Sub
    End Class

    Public Class Backup
        Inherits BackupRestoreBase

        Public Property Action As BackupActionType
        Public Property Initialize As Boolean
        Public Property Checksum As Boolean
        Public Property ContinueAfterError As Boolean
        Public Property Incremental As Boolean
        Public Property LogTruncation As BackupTruncateLogType

        Public Sub SqlBackup(ByVal srv As Server)
            If srv.Databases(Database) Is Nothing Then
                Throw New InvalidOperationException("Backup failed: database '" & Database & "' does not exist.")
            End If
            CopyInSteps(srv.DatabaseFile(Database), Devices(0).Name)
        End Sub
    End Class

    Public Class Restore
        Inherits BackupRestoreBase

        Public Property ReplaceDatabase As Boolean

        Public Sub SqlRestore(ByVal srv As Server)
            If srv.Databases(Database) IsNot Nothing AndAlso Not ReplaceDatabase Then
                Throw New InvalidOperationException("Restore failed: database '" & Database & "' already exists and ReplaceDatabase is not set.")
            End If
            CopyInSteps(Devices(0).Name, srv.DatabaseFile(Database))
        End Sub
    End Class
End Namespace
