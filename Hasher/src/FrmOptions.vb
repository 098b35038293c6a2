' Lets the user view and change the program's settings, which are kept in a Hasher.ini file in the
' current working directory under General, Algorithms and Theme sections. On load the form reads
' the file, creating it with defaults first if it is absent, and copies each key into its matching
' control. Save re-reads the file, writes every control back and saves it. Missing keys fall back
' to the defaults passed to Get. If the file can't be written, the user is told and the
' application is asked to exit.
Imports System.ComponentModel
Imports Nini.Config
Imports System.IO
Imports LukeSw.Windows.Forms

Public Class FrmOptions

    ''' <summary>
    ''' Shared cap on the thread-count trackbar; the stored default of 10 sits below it.
    ''' </summary>
    Public Shared AbsoluteMAXThreads As Integer = 25
    ''' <summary>
    ''' Set by InitConfig; stays Nothing when the file neither exists nor can be created.
    ''' </summary>
    Dim _configSource As IniConfigSource

    Public Shared Sub CreateDefaultINI()
        Try

            ' Sections are built in memory and written by the single Save call below. The relative
            ' file name resolves against the current working directory, which is why write access
            ' there matters.
            Dim defaultSource As New IniConfigSource
            With defaultSource

                With .AddConfig("General")
                    .Set("DefaultSavePath", "")
                    .Set("AutoSaveResults", False)
                    .Set("FileDelimiter", "Tab")
                    .Set("ClearResultsBetweenRuns", False)
                    .Set("MAXThreads", 10)
                End With

                With .AddConfig("Algorithms")
                    ' Only MD5 and base32 SHA-1 are switched on by default.
                    .Set("MD5", True)
                    .Set("SHA1b32", True)
                    .Set("SHA1b16", False)
                    .Set("MD4", False)
                    .Set("Tiger", False)
                    .Set("Whirlpool", False)
                    .Set("SHA-256", False)
                    .Set("SHA-512", False)
                    .Set("RipeMD-256", False)
                    .Set("eMule", False)
                    .Set("CRC32", False)
                    .Set("SSDEEP", False)
                End With

                With .AddConfig("Theme")
                    .Set("Theme", "Visual Studio 2013 Blue")
                End With

                .Save("Hasher.ini")

            End With

        Catch ex As Exception

            ' The dialog is shown before Application.Exit so the user sees why. Exit asks the
            ' message loop to end rather than stopping here, which is why Load checks for a
            ' missing config afterwards.
            With New VDialog
                .WindowTitle = My.Application.Info.Title
                .MainInstruction = "Unable to create a configuration file"
                .Content = "Be sure you are running hasher from a location you have write permissions"
                .MainIcon = VDialogIcon.Error
                .DefaultButton = VDialogDefaultButton.Button1
                .Buttons = New VDialogButton() {New VDialogButton(VDialogResult.OK)}
                .FooterText = "Please exit Hasher and restart from a writable location."
                .Show()
                Application.Exit()
            End With
        End Try
    End Sub

    Private Sub BtnSelectFolderClick(sender As Object, e As EventArgs) Handles btnSelectFolder.Click
        Dim result As DialogResult

        result = fbDefaultPath.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then
            txtDefaultSavePath.Text = fbDefaultPath.SelectedPath
        End If
    End Sub

    Private Sub BtnClearFolderClick(sender As Object, e As EventArgs) Handles btnClearFolder.Click
        ' Auto-save is cleared too, since it has no target without a path.
        txtDefaultSavePath.Text = ""
        ckAutoSave.Checked = False
    End Sub

    Private Sub FrmOptionsLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        InitConfig()
        ' Without a configuration the program is already closing, so nothing is loaded.
        If _configSource Is Nothing Then Return

        txtDefaultSavePath.Text = _configSource.Configs("General").Get("DefaultSavePath", "")
        ' Get returns text, and VB converts "True" or "False" to Boolean on assignment; the CStr
        ' defaults keep both outcomes strings.
        ckAutoSave.Checked = _configSource.Configs("General").Get("AutoSaveResults", CStr(False))
        rgDelimiter.EditValue = _configSource.Configs("General").Get("FileDelimiter", "Tab")
        ' This True fallback applies only when the key is missing from the file.
        ckClearResultsBetweenRuns.Checked = _configSource.Configs("General").Get("ClearResultsBetweenRuns", CStr(True))
        ' The maximum is set before the value so that stored counts up to the cap fit the trackbar
        ' range.
        tbMaxThreads.Properties.Maximum = AbsoluteMAXThreads
        tbMaxThreads.Value = _configSource.Configs("General").Get("MAXThreads", 10)

        ckMD5.Checked = _configSource.Configs("Algorithms").Get("MD5", CStr(True))
        ckSHA1base32.Checked = _configSource.Configs("Algorithms").Get("SHA1b32", CStr(True))
        ckSHA1base16.Checked = _configSource.Configs("Algorithms").Get("SHA1b16", CStr(False))
        ckMD4.Checked = _configSource.Configs("Algorithms").Get("MD4", CStr(False))
        ckTiger.Checked = _configSource.Configs("Algorithms").Get("Tiger", CStr(False))
        ckWhirlpool.Checked = _configSource.Configs("Algorithms").Get("Whirlpool", CStr(False))
        ckSHA256.Checked = _configSource.Configs("Algorithms").Get("SHA-256", CStr(False))
        ckSHA512.Checked = _configSource.Configs("Algorithms").Get("SHA-512", CStr(False))
        ckRipeMD.Checked = _configSource.Configs("Algorithms").Get("RipeMD-256", CStr(False))
        ckeMule.Checked = _configSource.Configs("Algorithms").Get("eMule", CStr(False))
        ckCRC.Checked = _configSource.Configs("Algorithms").Get("CRC32", CStr(False))
        ckSSDeep.Checked = _configSource.Configs("Algorithms").Get("SSDEEP", CStr(False))
    End Sub

    ''' <summary>
    ''' Re-reads the file on every call, so the form works from what is on disk. If creation fails,
    ''' _configSource keeps its earlier value, which is Nothing on first load.
    ''' </summary>
    Private Sub InitConfig()
        If File.Exists("Hasher.ini") Then
            _configSource = New IniConfigSource("Hasher.ini")
        Else
            CreateDefaultINI
            ' Checked again because CreateDefaultINI reports failure with a dialog rather than an
            ' exception.
            If File.Exists("Hasher.ini") Then
                _configSource = New IniConfigSource("Hasher.ini")
            End If
        End If
    End Sub

    Private Sub TxtDefaultSavePathEditValueChanged(sender As Object, e As EventArgs) _
        Handles txtDefaultSavePath.EditValueChanged
        ' Clearing and auto-saving only make sense with a path, so both follow whether any text is
        ' present.
        btnClearFolder.Enabled = txtDefaultSavePath.Text.Length > 0
        ckAutoSave.Enabled = txtDefaultSavePath.Text.Length > 0
    End Sub

    Private Sub BtnSaveClick(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Settings are written before the form closes.
        SaveSettings
        Me.Close
    End Sub

    Private Sub BtnCancelClick(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without writing, so any edits are dropped.
        Me.Close
    End Sub

    Private Sub SaveSettings()

        ' Reloads from disk first, so keys this form doesn't show, such as the Theme entry, are
        ' kept and saved back unchanged.
        InitConfig()
        _configSource.Configs("General").Set("DefaultSavePath", txtDefaultSavePath.Text)
        _configSource.Configs("General").Set("AutoSaveResults", ckAutoSave.Checked)
        ' The delimiter group's EditValue is stored as text, matching the "Tab" default.
        _configSource.Configs("General").Set("FileDelimiter", rgDelimiter.EditValue.ToString)
        _configSource.Configs("General").Set("ClearResultsBetweenRuns", ckClearResultsBetweenRuns.Checked)
        _configSource.Configs("General").Set("MAXThreads", tbMaxThreads.Value)

        _configSource.Configs("Algorithms").Set("MD5", ckMD5.Checked)
        _configSource.Configs("Algorithms").Set("SHA1b32", ckSHA1base32.Checked)
        _configSource.Configs("Algorithms").Set("SHA1b16", ckSHA1base16.Checked)
        _configSource.Configs("Algorithms").Set("MD4", ckMD4.Checked)
        _configSource.Configs("Algorithms").Set("Tiger", ckTiger.Checked)
        _configSource.Configs("Algorithms").Set("Whirlpool", ckWhirlpool.Checked)
        _configSource.Configs("Algorithms").Set("SHA-256", ckSHA256.Checked)
        _configSource.Configs("Algorithms").Set("SHA-512", ckSHA512.Checked)
        _configSource.Configs("Algorithms").Set("RipeMD-256", ckRipeMD.Checked)
        _configSource.Configs("Algorithms").Set("eMule", ckeMule.Checked)
        _configSource.Configs("Algorithms").Set("CRC32", ckCRC.Checked)
        _configSource.Configs("Algorithms").Set("SSDEEP", ckSSDeep.Checked)

        ' Writes back to the file the source was loaded from.
        _configSource.Save
    End Sub

    Private Sub llHash_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llHash.LinkClicked
        Try
            ' A failure to start the browser is swallowed so that the form stays open.
            System.Diagnostics.Process.Start("http://en.wikipedia.org/wiki/Cryptographic_hash_function")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FrmOptions_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

    End Sub
End Class
