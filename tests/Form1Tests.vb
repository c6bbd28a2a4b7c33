' Drives Form1 as a user does, in a new working folder for each test, where the stand-in
' SQL Server keeps its databases. The tests share one class, so they never run in parallel.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly _Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly _Form As New Form1()

    Public Sub New()
        Directory.CreateDirectory(_Folder)
        Environment.CurrentDirectory = _Folder
        _Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Form.Dispose()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(_Folder, True)
    End Sub

    Private Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(_Form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Clicks Perform Restore and answers its file dialog with the file, or cancels it. Like a user,
    ''' it enters the folder first: Mono's dialog refuses a full path while it shows a folder that
    ''' does not exist, such as a missing Desktop that it remembers in ~/.mono/mwf_config.
    ''' </summary>
    Private Sub RestoreFrom(ByVal fileName As String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                Dim click = Sub(buttonText As String) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = buttonText).PerformClick()
                If fileName Is Nothing Then
                    click("Cancel")
                    Return
                End If
                Dim nameBox As ComboBox = dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                nameBox.Text = _Folder
                click("Open")
                nameBox.Text = fileName
                click("Open")
            End Sub
        timer.Start()
        Find(Of Button)("Button2").PerformClick()
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub BackupWritesTheDatabaseToTheFirstFreeName()
        Dim data As Byte() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
        File.WriteAllBytes("StrataFrameSample.mdf", data)
        Find(Of Button)("Button1").PerformClick()
        Assert.Equal(data, File.ReadAllBytes("c:\temp\StrataFrameSample.bak"))
        Assert.Equal("Backup completed...", Find(Of Control)("lblMsg").Text)
        Assert.Equal(100, Find(Of ProgressBar)("prgProgress").Value)
        Find(Of Button)("Button1").PerformClick()
        Assert.Equal(data, File.ReadAllBytes("c:\temp\StrataFrameSample_1.bak"))
    End Sub

    <Fact>
    Public Sub RestoreCreatesThenReplacesTheDatabase()
        File.WriteAllBytes("first.bak", {1, 2, 3})
        File.WriteAllBytes("second.bak", {4, 5, 6, 7})
        RestoreFrom("first.bak")
        Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes("StrataFrameSample.mdf"))
        Assert.Equal("Restore completed...", Find(Of Control)("lblMsg").Text)
        RestoreFrom("second.bak")
        Assert.Equal(New Byte() {4, 5, 6, 7}, File.ReadAllBytes("StrataFrameSample.mdf"))
    End Sub

    <Fact>
    Public Sub CancelledRestoreChangesNothing()
        File.WriteAllBytes("StrataFrameSample.mdf", {1, 2, 3})
        RestoreFrom(Nothing)
        Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes("StrataFrameSample.mdf"))
        Assert.Equal("...", Find(Of Control)("lblMsg").Text)
    End Sub
End Class
