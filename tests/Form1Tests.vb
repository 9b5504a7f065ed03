' Drives the real Form1 through its buttons, with the WMI stand-in reading a disk folder made here.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random temporary
    ''' folder, and Dispose removes it afterwards.
    ''' </summary>
    Private ReadOnly blockDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' The stub counts a folder as a disk only when it has a device subfolder; passing Nothing for
    ''' serial writes no serial file, so the stub yields null for SerialNumber.
    ''' </summary>
    Private Sub MakeDisk(name As String, model As String, serial As String)
        Directory.CreateDirectory(Path.Combine(blockDir, name, "device"))
        File.WriteAllText(Path.Combine(blockDir, name, "device", "model"), model)
        If serial IsNot Nothing Then File.WriteAllText(Path.Combine(blockDir, name, "device", "serial"), serial)
    End Sub

    Private Shared Function Rows(form As Form1) As String()
        ' Each row becomes "first column: second column".
        Return form.lvInfo.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text & ": " & item.SubItems(1).Text).ToArray()
    End Function

    Private Sub WithForm(test As Action(Of Form1))
        ' This is set before Form1 is constructed and shown, so any disk query the form makes
        ' reads this test's folder.
        Environment.SetEnvironmentVariable("SYS_BLOCK_DIR", blockDir)
        Using form As New Form1()
            form.Show()
            test(form)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The missing-folder test never creates the folder, so it may not exist.
        If Directory.Exists(blockDir) Then Directory.Delete(blockDir, True)
    End Sub

    <Fact>
    Public Sub StartListsEachDiskWithTrimmedSerialOrNA()
        ' The trailing spaces and newlines are expected to be trimmed, a blank serial is expected
        ' to show N/A, loop0 has no device folder and is skipped, and the stub's ordinal sort
        ' fixes the row order sda, sdb, sdc.
        MakeDisk("sda", "Disk A  " & vbLf, "  SER-A  " & vbLf)
        MakeDisk("sdb", "Disk B" & vbLf, Nothing)
        MakeDisk("sdc", "Disk C" & vbLf, "   " & vbLf)
        Directory.CreateDirectory(Path.Combine(blockDir, "loop0"))
        WithForm(Sub(form) Assert.Equal({"Disk A: SER-A", "Disk B: N/A", "Disk C: N/A"}, Rows(form)))
    End Sub

    <Fact>
    Public Sub RefreshShowsTheNewRowsOnce()
        MakeDisk("sda", "Disk A", "SER-A")
        MakeDisk("sdb", "Disk B", "SER-B")
        WithForm(
            Sub(form)
                ' The folder changes after the first load, so matching exactly two rows shows that
                ' Refresh replaced the old rows instead of appending to them.
                Directory.Delete(Path.Combine(blockDir, "sdb"), True)
                MakeDisk("sdc", "Disk C", "SER-C")
                form.btnRefresh.PerformClick()
                Assert.Equal({"Disk A: SER-A", "Disk C: SER-C"}, Rows(form))
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyPutsOneLinePerRowOnTheClipboard()
        MakeDisk("sda", "Disk A", "SER-A")
        MakeDisk("sdb", "Disk B", Nothing)
        WithForm(
            Sub(form)
                Clipboard.Clear()
                form.btnCopy.PerformClick()
                ' Every row, including the last, is expected to end with Environment.NewLine.
                Assert.Equal("Disk A: SER-A" & Environment.NewLine & "Disk B: N/A" & Environment.NewLine, Clipboard.GetText())
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensAboutBoxAndOkClosesIt()
        Dim opened As AboutBox = Nothing, forced As Boolean
        ' If the About dialog is modal, PerformClick only returns after it closes;
        ' Application.Idle still fires inside the dialog's message loop, so this handler clicks OK
        ' on the first idle and aborts the dialog on any later one.
        Dim onIdle As EventHandler =
            Sub(sender, e)
                Dim box = Application.OpenForms.OfType(Of AboutBox)().FirstOrDefault()
                If box Is Nothing Then Return
                If opened Is Nothing Then
                    opened = box
                    box.btnOK.PerformClick()
                Else
                    ' OK left the dialog open: end it so that the test fails instead of hanging.
                    forced = True
                    box.DialogResult = DialogResult.Abort
                End If
            End Sub
        AddHandler Application.Idle, onIdle
        Try
            WithForm(Sub(form) form.btnAbout.PerformClick())
        Finally
            ' Removing the handler in Finally keeps it from acting on forms in later tests.
            RemoveHandler Application.Idle, onIdle
        End Try
        Assert.NotNull(opened)
        Assert.False(forced)
    End Sub

    <Fact>
    Public Sub MissingFolderShowsOneErrorRowWithTheMessage()
        ' No disk is made, so the folder does not exist; GetDirectories then throws an exception
        ' whose message includes the path, which the form is expected to show as a single Error
        ' row.
        WithForm(
            Sub(form)
                Assert.Equal(1, form.lvInfo.Items.Count)
                Assert.Equal("Error", form.lvInfo.Items(0).Text)
                Assert.Contains(blockDir, form.lvInfo.Items(0).SubItems(1).Text)
            End Sub)
    End Sub
End Class
