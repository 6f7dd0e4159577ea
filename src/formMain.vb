' Drives an external command-line synchronization tool from a Windows form. The user picks a
' source and a destination folder and ticks option boxes. Starting a run validates the folders,
' builds the tool's command line, runs the tool and waits for it, then writes a timestamped record
' to a log file beside the program. The Settings object is the shared state: it is read from
' settings.xml when the form loads, updated with the folders and an option bitmask at each start,
' and written back whenever the form closes. Display text comes from a per-language XML file that
' SetLanguage reloads whenever the language menu changes.
Imports System.IO
Public Class formMain

    ''' <summary>
    ''' Holds the folders, the option bitmask and the language code; it is replaced wholesale by the
    ''' loaded instance when settings.xml exists.
    ''' </summary>
    Dim Settings As New Settings
    ''' <summary>
    ''' Folder of the running program; settings, the log, the language files and the tool are all
    ''' located relative to it.
    ''' </summary>
    Dim MyPath As String = My.Application.Info.DirectoryPath

    Private Sub formMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If File.Exists(MyPath & "\settings.xml") Then
            Settings = Settings.Load(MyPath & "\settings.xml")
        Else
            ' Without a settings file, only conservative mode (value 1) starts ticked and English
            ' is used.
            Settings.Options = 1
            Settings.Language = "en"
        End If

        ' Close runs the closing handler, which saves the settings, so they are loaded above first.
        ' The form still finishes loading after Close is requested here, so the steps below must
        ' not depend on the tool being present.
        If Not File.Exists(MyPath & "\fsync\fsync.exe") Then
            MessageBox.Show("Not found: fsync.exe", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If

        Me.Text = Application.ProductName & " 1.0 © Luca Ferri"

        'campi da spuntare
        chk1ConservativeMode.CheckOnClick = True
        ' These items toggle their own check mark when clicked, and the Click handlers at the end
        ' of the class read the new state.
        chk2ForcedMode.CheckOnClick = True
        chk4IgnoreErrors.CheckOnClick = True
        chk5DisableAttribControl.CheckOnClick = True
        menuLangItalian.CheckOnClick = True
        menuLangEnglish.CheckOnClick = True

        ' Status labels start blank; RefreshStatusLabel fills them once the checkboxes reflect the
        ' saved options.
        tsChk1.Text = ""
        tsChk2.Text = ""
        tsChk4.Text = ""
        tsChk5.Text = ""

        ' Loads the text file for the saved language and labels the controls; it may switch the
        ' setting back to English.
        SetLanguage()

        ' Restores the last used folders with the cursor placed at the end of each path.
        txtDest.Text = Settings.FolderDestination
        txtDest.SelectionStart = txtDest.TextLength
        txtSource.Text = Settings.FolderSource
        txtSource.SelectionStart = txtSource.TextLength
        ' Each checkbox maps to one value of Options: 1, 2, 8 and 16, with no checkbox for 4. For
        ' example, Options = 9 ticks conservative mode (9 And 1 = 1) and ignore errors (9 And 8 =
        ' 8) but not forced mode (9 And 2 = 0).
        chk1ConservativeMode.Checked = (Settings.Options And 1) = 1
        chk2ForcedMode.Checked = (Settings.Options And 2) = 2
        chk4IgnoreErrors.Checked = (Settings.Options And 8) = 8
        chk5DisableAttribControl.Checked = (Settings.Options And 16) = 16
        RefreshStatusLabel()

    End Sub

    ''' <summary>
    ''' Mirrors each checkbox as a short code in the status strip, using the same letters as the
    ''' matching command-line switches built in StartSynchronization.
    ''' </summary>
    Private Sub RefreshStatusLabel()

        If chk1ConservativeMode.Checked Then
            tsChk1.Text = "C"
        Else
            tsChk1.Text = ""
        End If
        If chk2ForcedMode.Checked Then
            tsChk2.Text = "F"
        Else
            tsChk2.Text = ""
        End If
        If chk4IgnoreErrors.Checked Then
            tsChk4.Text = "K"
        Else
            tsChk4.Text = ""
        End If
        If chk5DisableAttribControl.Checked Then
            tsChk5.Text = "AC"
        Else
            tsChk5.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Saves on every close, including the closes requested from Load and SetLanguage when required
    ''' files are missing.
    ''' </summary>
    Private Sub formMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Settings.Save(MyPath & "\settings.xml")
    End Sub

    'start
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        StartSynchronization()
    End Sub

    'start
    Private Sub menuFile_Avvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile_Avvia.Click
        StartSynchronization()
    End Sub

    ''' <summary>
    ''' Validates the folders, stores them and the options in Settings, launches the tool with a
    ''' matching command line and blocks until it exits, logging the run. Any failed check shows a
    ''' message and returns before the tool starts, leaving Settings unchanged.
    ''' </summary>
    Private Sub StartSynchronization()

        Dim FSyncExitCode As Integer
        Dim ProcessExitTime As Date
        Dim ProcessStartTime As Date
        Dim MyParams As String
        Dim Options As Byte = 0
        Dim again As Boolean = False

        ' Strips trailing slashes or backslashes one per pass until none remain. The containment
        ' check below appends its own separator, so a leftover one would double it and the match
        ' would fail.
        Do
            If txtDest.Text.EndsWith("\") Or txtDest.Text.EndsWith("/") Then
                again = True
                txtDest.Text = Mid(txtDest.Text, 1, txtDest.TextLength - 1)
                txtDest.SelectionStart = txtDest.TextLength
            Else
                again = False
            End If
        Loop Until again = False

        ' Same trimming for the source folder, which the containment check relies on.
        Do
            If txtSource.Text.EndsWith("\") Or txtSource.Text.EndsWith("/") Then
                again = True
                txtSource.Text = Mid(txtSource.Text, 1, txtSource.TextLength - 1)
                txtSource.SelectionStart = txtSource.TextLength
            Else
                again = False
            End If
        Loop Until again = False

        'se la cartella sorgente non esiste segnaliamolo
        If Not Directory.Exists(txtSource.Text) Then
            MessageBox.Show(Lang.MsgSourceNoExists, Lang.Err, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'se la cartella destinazione non esiste segnaliamolo
        If Not Directory.Exists(txtDest.Text) Then
            ' A missing destination is offered for creation; declining, or a failed create, ends
            ' the start without running the tool.
            If MessageBox.Show(Lang.MsgTargetNoExists, Lang.Information, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Try
                    Directory.CreateDirectory(txtDest.Text.Trim)
                Catch
                    MessageBox.Show(Lang.MsgTargetCreateError, Lang.Err, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                Exit Sub
            End If
        End If

        'Se la cartella destinazione è inclusa in quella sorgente, è un probema: la fermiamo
        If InStr(txtDest.Text.Trim.ToLower, txtSource.Text.Trim.ToLower & Path.DirectorySeparatorChar) Then
            MessageBox.Show(Lang.MsgTargetNotInSource, Lang.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Builds the same bitmask that Load decodes; for example, forced plus ignore errors gives
        ' 2 + 8 = 10.
        If chk1ConservativeMode.Checked Then Options += 1
        If chk2ForcedMode.Checked Then Options += 2
        If chk4IgnoreErrors.Checked Then Options += 8
        If chk5DisableAttribControl.Checked Then Options += 16

        Settings.FolderDestination = txtDest.Text
        Settings.FolderSource = txtSource.Text
        Settings.Options = Options

        'Scriviamo qui i parametri richiesti dal programma esterno. Vedere la documento in FSync per maggiori dettagli
        MyParams = Chr(34) & txtSource.Text & Chr(34) & " " & Chr(34) & txtDest.Text & Chr(34)
        If chk1ConservativeMode.Checked Then
            MyParams = MyParams & " /C"
        End If

        If chk2ForcedMode.Checked Then
            MyParams = MyParams & " /F"
        End If

        If chk4IgnoreErrors.Checked Then
            MyParams = MyParams & " /K"
        End If

        If chk5DisableAttribControl.Checked Then
            MyParams = MyParams & " /AC"
        End If

        'Preventivamente tutti i messaggi vanno in Inglese, in modo da essere scritti poi nel file di log
        MyParams = MyParams & " /P /LA4"

        ' The returned process supplies the start and exit times used for the elapsed time in the
        ' log.
        Dim Proc As Process = Process.Start(MyPath & "\fsync\fsync.exe", MyParams)
        ProcessStartTime = Proc.StartTime

        ' This first Log call passes False, which recreates the log file, so the file only holds
        ' the latest run.
        Log(Format(Proc.StartTime, "HH:mm:ss dd/MM/yy") & " - FSync Started" & vbCrLf, False)
        Log("FSync Path: " & MyPath & "\fsync\fsync.exe", True)
        Log("Command line: " & MyParams & vbCrLf, True)

        'refresh per togliere i programmini "Fantasma"
        Me.Refresh()
        'attende (sincrona) che il processo termini
        Proc.WaitForExit()

        ' WaitForExit blocks the UI thread, so the form does not respond until the tool finishes;
        ' ExitCode and ExitTime are read only after it returns.
        FSyncExitCode = Proc.ExitCode

        ProcessExitTime = Proc.ExitTime

        Log(Format(Proc.ExitTime, "HH:mm:ss dd/MM/yy") & " - FSync Terminated" & vbCrLf, True)
        ' Elapsed time is exit minus start; a run from 10:00:00 to 10:01:30 logs 1.50 Minutes.
        Dim TimeElapsed As TimeSpan = ProcessExitTime - ProcessStartTime
        Log("Total time elapsed: " & Format(TimeElapsed.TotalMinutes, "F2") & " Minutes", True)
        Log("Exit code: " & FSyncExitCode, True)

        ' Only the listed codes get an extra log line or message; any other exit code is recorded
        ' only by the Exit code line above.
        Select Case FSyncExitCode
            Case 0
                Log("Process ended correctly", True)

            Case -1         'errore parametri
                MessageBox.Show(Lang.MsgParamError, Lang.Information, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Log("FSync not started: bad parameters?", True)

            Case -2         'stop da utente
                Log("Process ended by user", True)

            Case -1073741510 'termiato abnormalmente
                MessageBox.Show(Lang.MsgBadTermination, Lang.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Log("Abnormal termination", True)

        End Select

        Log(vbCrLf & "See fsync/fsync.log for details", True)

    End Sub

    'bottone seleziona folder Sorgente
    Private Sub btnSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSource.Click
        SelectFolder(txtSource)
    End Sub

    'bottone seleziona Folder Destinazione
    Private Sub btnDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDest.Click
        SelectFolder(txtDest)
    End Sub

    'seleziona un folder tramite convenzionale FBD
    Private Sub SelectFolder(ByRef txtFolder As TextBox)
        ' Kept so that a cancelled dialog or an empty selection leaves the box as it was.
        Dim OldFolder As String = txtFolder.Text
        ' The target box is recognised by reference. The source dialog cannot create folders and
        ' starts at the saved source or Documents. The destination dialog can create folders and
        ' starts at the saved destination or the Desktop.
        If txtFolder Is txtSource Then
            FBD.ShowNewFolderButton = False
            If Settings.FolderSource <> "" Then
                FBD.SelectedPath = Settings.FolderSource
            Else
                FBD.SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End If
        Else
            FBD.ShowNewFolderButton = True
            If Settings.FolderDestination <> "" Then
                FBD.SelectedPath = Settings.FolderDestination
            Else
                FBD.SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
        End If
        If FBD.ShowDialog() <> Windows.Forms.DialogResult.OK Or FBD.SelectedPath = "" Then
            txtFolder.Text = OldFolder
        Else
            txtFolder.Text = FBD.SelectedPath
        End If
        txtFolder.SelectionStart = txtFolder.TextLength
    End Sub

    'link
    Private Sub link_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link.LinkClicked
        System.Diagnostics.Process.Start("http://www.sampleblog.example" & "?" & Application.ProductName)
    End Sub

    'Menu File - Esci
    Private Sub menuFile_Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFile_Esci.Click
        Me.Close()
        Exit Sub
    End Sub

    'Bottone esci
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Exit Sub
    End Sub

    'Menu About - Manuale di Fsync
    Private Sub menuAbout_Fsync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAbout_Fsync.Click

        ' The Italian manual opens only when the language is Italian and its file exists. If
        ' opening it throws, control jumps to the English branch, and a failure there ends
        ' quietly.
        If File.Exists(MyPath & "\fsync\fsync_it.txt") And Settings.Language = "it" Then
            Try
                Process.Start(MyPath & "\fsync\fsync_it.txt")
            Catch
                GoTo TryEn
            End Try
        Else
TryEn:
            If File.Exists(MyPath & "\fsync\fsync_en.txt") Then
                Try
                    Process.Start(MyPath & "\fsync\fsync_en.txt")
                Catch
                    Exit Sub
                End Try
            End If
        End If

    End Sub

    'Menu About - Manuale di SyncroFF
    Private Sub menuAbout_Fsyncgui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAbout_Fsyncgui.Click
        formAbout.ShowDialog()
    End Sub

#Region " Language "

    ''' <summary>
    ''' Changing language reloads the text file at once; the choice is written to disk when the form
    ''' closes.
    ''' </summary>
    Private Sub menuLangEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuLangEnglish.Click
        Settings.Language = "en"
        SetLanguage()
    End Sub

    Private Sub menuLangItalian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuLangItalian.Click
        Settings.Language = "it"
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Keeps one language menu item checked to match the setting; a code other than en or it leaves
    ''' both items as they were.
    ''' </summary>
    Private Sub CheckLanguageOptions()
        Select Case Settings.Language
            Case "en"
                menuLangEnglish.Checked = True
                menuLangItalian.Checked = False
            Case "it"
                menuLangEnglish.Checked = False
                menuLangItalian.Checked = True
        End Select
    End Sub

    Private Sub SetLanguage()

        ' The name follows lang-<code>.xml, for example lang-it.xml for Italian, inside the
        ' language folder.
        Dim LangFileName As String = "lang-" & Settings.Language & ".xml"

        'Caricamento da file della lingua
        If File.Exists(MyPath & "\language\" & LangFileName) Then
            Lang = Lang.Load(MyPath & "\language\" & LangFileName)
        Else
            MessageBox.Show("Language file not found: " & LangFileName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Falls back to English and rewrites the setting, so once it is saved on close the
            ' next start asks for the English file.
            If File.Exists(MyPath & "\language\lang-en.xml") Then
                Lang = Lang.Load(MyPath & "\language\lang-en.xml")
                Settings.Language = "en"
            Else
                MessageBox.Show("Standard language file not found. Can't continue", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        End If

        CheckLanguageOptions()

        lblSource.Text = Lang.FolderSource
        lblDest.Text = Lang.FolderTarget
        chk1ConservativeMode.Text = Lang.ModeConservative
        chk2ForcedMode.Text = Lang.ModeForced
        chk4IgnoreErrors.Text = Lang.ModeIgnoreErrors
        chk5DisableAttribControl.Text = Lang.ModeDisableAttributesChecking
        menuOpzioni.Text = Lang.Options
        menuFile.Text = Lang.File
        menuFile_Avvia.Text = Lang.Start
        btnStart.Text = Lang.Start
        menuFile_Esci.Text = Lang.Esc
        btnExit.Text = Lang.Esc
        menuAbout_Fsync.Text = Lang.About & " FSync"
        menuAbout_Fsyncgui.Text = Lang.About & " SincroFF"
        menuLanguage.Text = Lang.Lang

        ' Invalidate followed by Refresh repaints the form immediately with the new texts.
        Me.Invalidate()
        Me.Refresh()

    End Sub

#End Region

    ''' <summary>
    ''' Opens, writes one line and closes the log on every call, so each entry is flushed before the
    ''' next step. When Append is False, the file is first truncated by creating it empty.
    ''' </summary>
    Private Sub Log(ByVal Message As String, Optional ByVal Append As Boolean = True)

        Dim LogFile As String = MyPath & "\SincroFF.log"
        Dim LogWriter As TextWriter

        If Append = False Then
            Dim EmptyFile As IO.FileStream = File.Create(LogFile)
            EmptyFile.Close()
        End If

        LogWriter = IO.File.AppendText(LogFile)
        LogWriter.WriteLine(Message)
        LogWriter.Close()

    End Sub

    ''' <summary>
    ''' Each checkbox click updates the status strip from the state that CheckOnClick has just
    ''' toggled.
    ''' </summary>
    Private Sub chk1ConservativeMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1ConservativeMode.Click
        RefreshStatusLabel()
    End Sub

    Private Sub chk2ForcedMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2ForcedMode.Click
        RefreshStatusLabel()
    End Sub

    Private Sub chk4IgnoreErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4IgnoreErrors.Click
        RefreshStatusLabel()
    End Sub

    Private Sub chk5DisableAttribControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk5DisableAttribControl.Click
        RefreshStatusLabel()
    End Sub


End Class
