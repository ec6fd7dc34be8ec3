' Drives Form1 as the program joins it: in this process through its buttons (Outlook is the stand-in
' beside PSTLite.exe), and in a process of its own, under mono, where the job ends the program.
' Modal dialogs are answered with xdotool on the display, as a user would.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The test output folder, where PSTLite.exe and its DLLs are expected; StartProgram and the
    ''' browser stub path are both found from it.
    ''' </summary>
    Private ReadOnly bin As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' GetTempFileName creates an empty file, so each test instance has its own store list, which
    ''' the constructor then fills.
    ''' </summary>
    Private ReadOnly stores As String = Path.GetTempFileName()

    Public Sub New()
        ' The variable is process-wide and is set before any Form1 is built, so both in-process
        ' forms and programs started by StartProgram read this file.
        Environment.SetEnvironmentVariable("OUTLOOK_STORES", stores)
        ' Two lines are file paths and one names a store without a file, which the tests expect
        ' the form to leave out.
        File.WriteAllLines(stores, {"C:\Mail\archive.pst", "Mailbox - Pat Doe", "\\server\share\team.pst"})
    End Sub

    ' Lets the windows of the forms that a test closed go, so that a window that a test looks for by its
    ' name is only the started program's.
    Public Sub Dispose() Implements IDisposable.Dispose
        Application.DoEvents()
    End Sub

    ' Waits for the window titled window to show, types text, then clicks the button named button, as a
    ' user would. Run on another thread where a modal dialog holds this one.
    Private Shared Sub Answer(ByVal window As String, ByVal text As String, ByVal button As String)
        ' The three xdotool runs go in order: wait until a visible window matching the exact name
        ' appears, then pause a second so it can take focus; type text (an empty string types
        ' nothing); then click 10,10 inside the button found by its exact name.
        For Each args In {"search --sync --onlyvisible --name ""^" & window & "$"" sleep 1", "type """ & text & """",
                          "search --onlyvisible --name ""^" & button & "$"" mousemove --window %1 10 10 click 1"}
            ' Waiting on each run keeps the steps in order.
            Process.Start("xdotool", args).WaitForExit()
        Next
    End Sub

    Private Shared Function StartProgram(ByVal folder As String) As Process
        ' With shell execute off, mono is run directly and inherits this process's environment.
        Return Process.Start(New ProcessStartInfo("mono", Path.Combine(folder, "PSTLite.exe")) With {.UseShellExecute = False})
    End Function

    <Fact>
    Public Sub GetPSTPathDecodesDrivePathsAndNetworkPaths()
        Using f As New Form1
            Assert.Equal("C:\", f.GetPSTPath("433A5C00"))
            Assert.Equal("C:\a.pst", f.GetPSTPath("4100433A5C0061002E00700073007400"))
            Assert.Equal("\\s\b", f.GetPSTPath("41005C5C73005C006200"))
            ' A store ID that yields neither a drive path nor a \\ network path gives Nothing.
            Assert.Null(f.GetPSTPath("4D00610069006C00"))
        End Using
    End Sub

    <Fact>
    Public Sub FileExtensionValidatedTakesOnlyLowerCasePst()
        Using f As New Form1
            Assert.True(f.FileExtensionValidated("C:\Mail\archive.pst"))
            Assert.False(f.FileExtensionValidated("C:\Mail\archive.PST"))
            Assert.False(f.FileExtensionValidated("C:\Mail\archive.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub LoadListsTheStoresWithAFilePathInProfileOrder()
        Using f As New Form1
            f.Show()
            ' The list keeps the file's order and holds only the two path entries; the mailbox
            ' line is dropped.
            Assert.Equal({"C:\Mail\archive.pst", "\\server\share\team.pst"}, f.ListBox1.Items.Cast(Of String)())
            Assert.Equal("2 items", f.ToolStripStatusLabel1.Text)
            Assert.True(f.cmdFile.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RefreshRereadsTheProfile()
        Using f As New Form1
            f.Show()
            File.WriteAllText(stores, "")
            ' After the file is emptied, Refresh rereads it, so the list and count drop to zero
            ' and export is disabled.
            f.cmdRefresh.PerformClick()
            Assert.Empty(f.ListBox1.Items)
            Assert.Equal("0 items", f.ToolStripStatusLabel1.Text)
            Assert.False(f.cmdFile.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheListedPathsToTheChosenFile()
        Dim dump = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Using f As New Form1
            f.Show()
            ' The save dialog and the message box block this thread inside PerformClick, so a pool
            ' thread answers them.
            Dim user = Task.Run(Sub()
                                      Answer("Save .PST dump file", dump, "Save")
                                      Answer("Complete", "", "OK")
                                  End Sub)
            f.cmdFile.PerformClick()
            ' Wait also rethrows any failure from the answering thread.
            user.Wait()
        End Using
        Dim lines = File.ReadAllLines(dump)
        Assert.Equal("' Created with Sollavan PST Lite Version 1.0.0", lines(2))
        ' Lines from index 8 onward hold the listed paths, a blank line and the item count.
        Assert.Equal({"C:\Mail\archive.pst", "\\server\share\team.pst", "", "' 2 items"}, lines.Skip(8))
    End Sub

    <Fact>
    Public Sub CancellingTheSaveDialogWritesNothing()
        Dim dump = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Using f As New Form1
            f.Show()
            Dim user = Task.Run(Sub() Answer("Save .PST dump file", dump, "Cancel"))
            f.cmdFile.PerformClick()
            user.Wait()
        End Using
        Assert.False(File.Exists(dump))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndVersionAndClosesWithOK()
        Dim shown As String = Nothing
        Using f As New Form1
            f.Show()
            ' The queued call runs only when messages are pumped; the assertions below need it to
            ' run while the about box is open. Single fails if no about box or more than one is
            ' open.
            f.BeginInvoke(Sub()
                              Dim box = Application.OpenForms.OfType(Of AboutBox1)().Single()
                              shown = box.LabelProductName.Text & " / " & box.LabelVersion.Text
                              box.OKButton.PerformClick()
                          End Sub)
            f.cmdAbout.PerformClick()
            Assert.Equal("Sollavan PST Lite / Version 1.0.0", shown)
            Assert.Empty(Application.OpenForms.OfType(Of AboutBox1)())
        End Using
    End Sub

    <Fact>
    Public Sub WebsiteLinkAsksTheBrowserForTheAddress()
        Dim log = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("BROWSER_LOG", log)
        ' The stubs/browser folder, four levels above bin, goes first on PATH, so a command there
        ' is found before any other.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(bin, "..", "..", "..", "..", "stubs", "browser")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using f As New Form1
            f.Show()
            f.ToolStripStatusLabel3.PerformClick()
        End Using
        ' The browser runs apart from this process, so the log is polled up to 50 times at 100 ms,
        ' about five seconds.
        For i = 1 To 50
            If File.ReadAllText(log) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("www.sollavan.example", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub CloseButtonEndsTheProgram()
        Using p = StartProgram(bin)
            ' The button is matched by its text as written, & included.
            Answer("Sollavan PST Lite", "", "&Close")
            ' WaitForExit returns False if the program still runs after 10 seconds.
            Assert.True(p.WaitForExit(10000))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutOutlookTheProgramSaysSoAndEnds()
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        For Each name In Directory.GetFiles(bin, "PSTLite.exe*").Concat(Directory.GetFiles(bin, "System.*.dll"))
            File.Copy(name, Path.Combine(folder, Path.GetFileName(name)))
        Next
        Using p = StartProgram(folder)
            Answer("Outlook Installed", "", "OK")
            Assert.True(p.WaitForExit(10000))
        End Using
    End Sub

End Class
