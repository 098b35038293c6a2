Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Nini.Config
Imports Xunit

''' <summary>
''' Drives the Options dialog as the program opens it, each test in a fresh working folder, since
''' the form keeps Hasher.ini in the current folder.
''' </summary>
Public Class FrmOptionsTests
    Implements IDisposable

    ''' <summary>
    ''' Every value here differs from the defaults the form writes when no file exists, and the
    ''' layout matches: 5 General keys, 12 algorithms and 1 Theme key. MD5 and SHA1b32 are off and
    ''' the other ten algorithms are on. The Cancel test compares the file with this text character
    ''' for character.
    ''' </summary>
    Private Const SavedIni As String = "[General]
DefaultSavePath = /data/results
AutoSaveResults = True
FileDelimiter = Pipe
ClearResultsBetweenRuns = True
MAXThreads = 30
[Algorithms]
MD5 = False
SHA1b32 = False
SHA1b16 = True
MD4 = True
Tiger = True
Whirlpool = True
SHA-256 = True
SHA-512 = True
RipeMD-256 = True
eMule = True
CRC32 = True
SSDEEP = True
[Theme]
Theme = Dark
"

    ''' <summary>
    ''' _home is read before the constructor changes folder, so Dispose can return to it; _folder is
    ''' a new random folder under the temp path, and xUnit builds a new instance of the class for
    ''' each test.
    ''' </summary>
    Private ReadOnly _home As String = Directory.GetCurrentDirectory()
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' The current directory is process-wide, so every Hasher.ini the form reads or writes during a
    ''' test lands in that test's own folder; other tests that rely on the current folder cannot run
    ''' alongside these.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_folder)
        Directory.SetCurrentDirectory(_folder)
    End Sub

    ''' <summary>
    ''' The old folder is made current again before the delete, so the test folder is no longer
    ''' current when it is removed with everything the test wrote.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(_home)
        Directory.Delete(_folder, True)
    End Sub

    ''' <summary>
    ''' The tests read the controls and Hasher.ini straight after this returns, so by then the form
    ''' has loaded or created the file and filled its controls from it.
    ''' </summary>
    Private Shared Function Open() As FrmOptions
        Dim form As New FrmOptions
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Returns the names of the checked boxes in the algorithms group, sorted so the result does
    ''' not depend on the order of the group's controls.
    ''' </summary>
    Private Shared Function CheckedAlgorithms(form As FrmOptions) As String()
        Return form.gcAlgorithms.Controls.OfType(Of CheckBox)().Where(Function(box) box.Checked).
            Select(Function(box) box.Name).OrderBy(Function(name) name).ToArray()
    End Function

    ''' <summary>Runs action while a timer hands the first modal dialog it opens to handle.</summary>
    Private Shared Sub WithDialog(action As Action, handle As Action(Of Form))
        ' ShowDialog blocks action in a nested message loop, and that loop still dispatches this
        ' timer's ticks. Every 100 ms a tick looks for an open modal form. It stops the timer
        ' before calling handle, so handle runs once. The timer is disposed when action returns.
        Using timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal)
                    If dialog IsNot Nothing Then
                        timer.Stop()
                        handle(dialog)
                    End If
                End Sub
            timer.Start()
            action()
        End Using
    End Sub

    <Fact>
    Public Sub OpeningWithoutIniWritesAndShowsTheDefaults()
        Using form = Open()
            Dim ini As New IniConfigSource("Hasher.ini")
            ' The default file has the same shape as SavedIni: 5, 12 and 1 keys in the three
            ' sections.
            Assert.Equal({5, 12, 1}, {"General", "Algorithms", "Theme"}.Select(Function(name) ini.Configs(name).GetKeys().Length))
            Assert.Equal("10", ini.Configs("General").Get("MAXThreads"))
            Assert.Equal("Visual Studio 2013 Blue", ini.Configs("Theme").Get("Theme"))

            Assert.Equal("", form.txtDefaultSavePath.Text)
            Assert.False(form.ckAutoSave.Checked)
            Assert.Equal("Tab", form.rgDelimiter.EditValue)
            Assert.False(form.ckClearResultsBetweenRuns.Checked)
            Assert.Equal(10, form.tbMaxThreads.Value)
            ' The control names (ckSHA1base32) differ from the ini keys (SHA1b32).
            Assert.Equal({"ckMD5", "ckSHA1base32"}, CheckedAlgorithms(form))
        End Using
    End Sub

    <Fact>
    Public Sub OpeningWithIniShowsItsValuesUpToTheSharedCeiling()
        File.WriteAllText("Hasher.ini", SavedIni)
        ' AbsoluteMAXThreads is shared by all forms, so it is raised to 40 before Open. The track
        ' bar's Maximum then becomes 40 and the saved 30 is shown as it is, rather than clamped to
        ' a lower ceiling. Finally puts 25 back even when an assert fails.
        FrmOptions.AbsoluteMAXThreads = 40
        Try
            Using form = Open()
                Assert.Equal("/data/results", form.txtDefaultSavePath.Text)
                Assert.True(form.ckAutoSave.Checked)
                Assert.Equal("Pipe", form.rgDelimiter.EditValue)
                Assert.True(form.ckClearResultsBetweenRuns.Checked)
                Assert.Equal(40, form.tbMaxThreads.Properties.Maximum)
                Assert.Equal(30, form.tbMaxThreads.Value)
                Assert.Equal(10, CheckedAlgorithms(form).Length)
                ' Ten is the twelve algorithms minus MD5 and SHA1base32, the two set to False in
                ' SavedIni.
                Assert.False(form.ckMD5.Checked Or form.ckSHA1base32.Checked)
            End Using
        Finally
            FrmOptions.AbsoluteMAXThreads = 25
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheControlsKeepingThemeAndCancelWritesNothing()
        File.WriteAllText("Hasher.ini", SavedIni)
        ' Cancel must close the form without writing, so the file still equals SavedIni even
        ' though a box was changed first.
        Dim cancelled = Open()
        cancelled.ckMD5.Checked = True
        cancelled.btnCancel.PerformClick()
        Assert.True(cancelled.IsDisposed)
        Assert.Equal(SavedIni, File.ReadAllText("Hasher.ini"))

        Dim form = Open()
        form.txtDefaultSavePath.Text = "/data/other"
        form.ckAutoSave.Checked = False
        form.rgDelimiter.EditValue = "Excel"
        form.ckClearResultsBetweenRuns.Checked = False
        form.tbMaxThreads.Value = 7
        ' Flipping every box turns SavedIni's ten checked algorithms off and its two unchecked
        ' ones on, so afterwards only MD5 and SHA1b32 should read True.
        For Each box In form.gcAlgorithms.Controls.OfType(Of CheckBox)()
            box.Checked = Not box.Checked
        Next
        form.btnSave.PerformClick()
        Assert.True(form.IsDisposed)

        Dim ini As New IniConfigSource("Hasher.ini")
        Dim general = ini.Configs("General")
        Assert.Equal({"/data/other", "False", "Excel", "False", "7"},
                     {"DefaultSavePath", "AutoSaveResults", "FileDelimiter", "ClearResultsBetweenRuns", "MAXThreads"}.Select(Function(key) general.Get(key)))
        Dim algorithms = ini.Configs("Algorithms")
        ' The expected keys are compared as an ordered sequence, so MD5 must come before SHA1b32
        ' in the written file.
        Assert.Equal({"MD5", "SHA1b32"}, algorithms.GetKeys().Where(Function(key) algorithms.Get(key) = "True"))
        Assert.Equal(12, algorithms.GetKeys().Length)
        ' Save keeps the Theme section's existing Dark rather than writing the default theme.
        Assert.Equal("Dark", ini.Configs("Theme").Get("Theme"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesThePathAndDisablesAutoSave()
        File.WriteAllText("Hasher.ini", SavedIni)
        Using form = Open()
            ' With a saved path, the clear button and auto-save both start enabled. Clearing
            ' empties the path, unchecks auto-save and disables both.
            Assert.True(form.btnClearFolder.Enabled And form.ckAutoSave.Enabled)
            form.btnClearFolder.PerformClick()
            Assert.Equal("", form.txtDefaultSavePath.Text)
            Assert.False(form.ckAutoSave.Checked)
            Assert.False(form.btnClearFolder.Enabled Or form.ckAutoSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectFolderSetsThePathUnlessCancelled()
        Using form = Open()
            ' SelectedPath is preset, so accepting the dialog returns this folder without any
            ' browsing.
            form.fbDefaultPath.SelectedPath = _folder
            ' Closing the dialog without its accept button cancels it and leaves the path empty.
            ' Pressing AcceptButton afterwards confirms the preset folder.
            WithDialog(AddressOf form.btnSelectFolder.PerformClick, Sub(dialog) dialog.Close())
            Assert.Equal("", form.txtDefaultSavePath.Text)
            WithDialog(AddressOf form.btnSelectFolder.PerformClick, Sub(dialog) dialog.AcceptButton.PerformClick())
            Assert.Equal(_folder, form.txtDefaultSavePath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnwritableIniShowsTheErrorDialogAndEndsTheProgram()
        ' A folder with the ini's name makes writing the file fail, which the form reports through
        ' the VDialog error dialog.
        Directory.CreateDirectory("Hasher.ini")
        Dim shown As String = Nothing
        ' The form runs as the program runs it, as the main form of its own thread's message loop,
        ' which the Application.Exit after the dialog ends.
        Dim program As New Thread(
            Sub() WithDialog(Sub() Application.Run(New FrmOptions),
                             Sub(dialog)
                                 ' The stub VDialog puts all its labels in one TableLayoutPanel,
                                 ' the dialog's first control. This joins the instruction, content
                                 ' and footer texts with bars so one Contains check covers them
                                 ' all.
                                 shown = String.Join("|", dialog.Controls(0).Controls.OfType(Of Label)().Select(Function(label) label.Text))
                                 dialog.AcceptButton.PerformClick()
                             End Sub)) With {.IsBackground = True}
        program.Start()
        ' Join returns False after 30 s if the dialog never appeared or the message loop kept
        ' running after it. The background flag keeps such a thread from holding the process open.
        Assert.True(program.Join(30000))
        Assert.Contains("Unable to create a configuration file", shown)
    End Sub

    <Fact>
    Public Sub HashLinkStartsThePage()
        ' Starting a URL, Mono first looks for it as a program on the PATH: a script at that place
        ' records that it was started.
        Dim page = "http://en.wikipedia.org/wiki/Cryptographic_hash_function"
        ' Combining keeps the URL text whole, so the script sits at the URL read as a path under
        ' _folder, the folder put first on PATH below.
        Dim script = Path.Combine(_folder, page)
        Dim started = Path.Combine(_folder, "started")
        Directory.CreateDirectory(Path.GetDirectoryName(script))
        ' When the script runs, it writes its own path ($0) into the file named started.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & started & """" & vbLf)
        ' WaitForExit makes sure the script is executable before the link is clicked.
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", _folder & ":" & searchPath)
        Try
            Using form = Open()
                ' OnLinkClicked is protected, so it is called through reflection with the first
                ' link. This raises LinkClicked as a real click would and runs the form's handler.
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(form.llHash, {New LinkLabelLinkClickedEventArgs(form.llHash.Links(0))})
            End Using
            ' The page opens in another process, so the test polls for up to 10 s. The length
            ' check also waits past the moment when the file exists but is still empty.
            Assert.True(SpinWait.SpinUntil(Function() File.Exists(started) AndAlso File.ReadAllText(started).Length > 0, 10000))
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub
End Class
