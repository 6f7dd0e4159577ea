Imports System.IO

''' <summary>
''' Each public test drives the whole program through RunProgram and reads back what it changed.
''' Since the program reads settings.xml beside the exe at start and writes it on close, each test
''' first saves or deletes that file. The tests also share SincroFF.log and the temp folder made by
''' MakeFolders. The tests are found by reflection, so each one resets the state it depends on
''' rather than relying on the order they run in.
''' </summary>
Public Class Tests

    Shared ReadOnly MyPath As String = My.Application.Info.DirectoryPath

    Public Shared Sub StartShowsSavedFoldersOptionsAndLanguage()
        ' Options 9 is bits 1 and 8. The checks below map these to the conservative and
        ' ignore-errors boxes, which show as the letters C and K.
        Dim Saved As New Settings With {.FolderSource = "/data/source", .FolderDestination = "/data/target", .Options = 9, .Language = "it"}
        Saved.Save(Path.Combine(MyPath, "settings.xml"))

        RunProgram(
            Sub(Main)
                Expect("/data/source", Main.txtSource.Text, "source")
                Expect("/data/target", Main.txtDest.Text, "target")
                Expect(True, Main.chk1ConservativeMode.Checked, "conservative")
                Expect(False, Main.chk2ForcedMode.Checked, "forced")
                Expect(True, Main.chk4IgnoreErrors.Checked, "ignore errors")
                Expect("CK", Main.tsChk1.Text & Main.tsChk2.Text & Main.tsChk4.Text & Main.tsChk5.Text, "status letters")
                Expect("Cartella sorgente", Main.lblSource.Text, "Italian label")
                Expect("&Opzioni", Main.menuOpzioni.Text, "Italian menu")
                Expect(True, Main.menuLangItalian.Checked, "Italian checked")
            End Sub)

        ' Without the tool the program closes before its window shows and keeps the saved file.
        Dim Tool As String = Path.Combine(MyPath, "fsync", "fsync.exe")
        ' The tool is renamed rather than deleted, so the Finally block can put it back for the
        ' later tests even when the expectation fails.
        File.Move(Tool, Tool & ".away")
        Try
            ' Work is Nothing because the main window never shows. The only dialog seen is the
            ' error about the missing tool.
            Expect("Error", String.Join("|", RunProgram(Nothing)), "dialogs")
        Finally
            File.Move(Tool & ".away", Tool)
        End Try
        ' A start that fails this way must not overwrite the settings saved above.
        Expect("/data/source", New Settings().Load(Path.Combine(MyPath, "settings.xml")).FolderSource, "kept source")
    End Sub

    Public Shared Sub LanguageMenuSwitchesTextsAndCloseSavesTheChoice()
        ' With no settings file, the program starts with its first-start defaults.
        File.Delete(Path.Combine(MyPath, "settings.xml"))

        RunProgram(
            Sub(Main)
                ' A first start has only the conservative option and English.
                Expect("C", Main.tsChk1.Text & Main.tsChk2.Text & Main.tsChk4.Text & Main.tsChk5.Text, "status letters")
                Expect("Source folder", Main.lblSource.Text, "English label")
                Main.menuLangItalian.PerformClick()
                Expect("&Avvia", Main.btnStart.Text, "Italian button")
                Expect("&Info su SincroFF", Main.menuAbout_Fsyncgui.Text, "Italian about")
                Expect(False, Main.menuLangEnglish.Checked, "English unchecked")
                Main.menuLangEnglish.PerformClick()
                Expect("&Start", Main.btnStart.Text, "English button")
                ' Italian is chosen last, so closing the window must save "it" rather than the
                ' language the window started in.
                Main.menuLangItalian.PerformClick()
            End Sub)

        Expect("it", New Settings().Load(Path.Combine(MyPath, "settings.xml")).Language, "saved language")
    End Sub

    ''' <summary>
    ''' Makes a source with a file and a subfolder file, and a target holding one extra file.
    ''' </summary>
    Private Shared Function MakeFolders() As String
        ' The root is a fixed name and is deleted first. This removes leftovers of earlier runs,
        ' such as the "new" folder, so each call gives the same layout.
        Dim Root As String = Path.Combine(Path.GetTempPath(), "sincroff-test")
        If Directory.Exists(Root) Then Directory.Delete(Root, True)
        Directory.CreateDirectory(Path.Combine(Root, "source", "sub"))
        Directory.CreateDirectory(Path.Combine(Root, "target"))
        File.WriteAllText(Path.Combine(Root, "source", "a.txt"), "a")
        File.WriteAllText(Path.Combine(Root, "source", "sub", "b.txt"), "b")
        ' extra.txt exists only in the target. A conservative run keeps it and any other run
        ' removes it.
        File.WriteAllText(Path.Combine(Root, "target", "extra.txt"), "x")
        Return Root
    End Function

    Public Shared Sub StartSyncsTheFoldersKeepingExtraFilesOnlyInConservativeMode()
        File.Delete(Path.Combine(MyPath, "settings.xml"))
        Dim Root As String = MakeFolders()
        ' The program writes the tool's command line and exit code to this log.
        Dim LogFile As String = Path.Combine(MyPath, "SincroFF.log")

        RunProgram(
            Sub(Main)
                ' A trailing slash is stripped before the folders go to the tool.
                Main.txtSource.Text = Path.Combine(Root, "source") & "/"
                Main.txtDest.Text = Path.Combine(Root, "target")
                ' The checks right after the click rely on the start returning only once the tool
                ' has finished.
                Main.btnStart.PerformClick()
                Expect(Path.Combine(Root, "source"), Main.txtSource.Text, "stripped source")
                Expect(True, File.Exists(Path.Combine(Root, "target", "sub", "b.txt")), "subfolder file copied")
                Expect(True, File.Exists(Path.Combine(Root, "target", "extra.txt")), "extra file kept")
                Dim RunLog As String = File.ReadAllText(LogFile)
                ' The default options give only /C. /P and /LA4 are added on each run.
                Expect(True, RunLog.Contains("Command line: """ & Path.Combine(Root, "source") & """ """ & Path.Combine(Root, "target") & """ /C /P /LA4"), "command line")
                Expect(True, RunLog.Contains("Exit code: 0"), "exit code")

                Main.chk1ConservativeMode.PerformClick()
                Main.chk2ForcedMode.PerformClick()
                Main.chk5DisableAttribControl.PerformClick()
                ' The clicks leave forced and attributes on, so the letters read F and AC.
                Expect("FAC", Main.tsChk1.Text & Main.tsChk2.Text & Main.tsChk4.Text & Main.tsChk5.Text, "status letters")
                ' The menu item starts the same run as the button.
                Main.menuFile_Avvia.PerformClick()
                Expect(False, File.Exists(Path.Combine(Root, "target", "extra.txt")), "extra file removed")
                Expect(True, File.ReadAllText(LogFile).Contains("/F /AC /P /LA4"), "switches")
            End Sub)

        ' The options of the last run are saved with the same bits the start reads.
        Expect(CByte(18), New Settings().Load(Path.Combine(MyPath, "settings.xml")).Options, "saved options")
    End Sub

    Public Shared Sub StartChecksTheFoldersBeforeRunningTheTool()
        File.Delete(Path.Combine(MyPath, "settings.xml"))
        Dim Root As String = MakeFolders()
        Dim LogFile As String = Path.Combine(MyPath, "SincroFF.log")
        ' The log is deleted so that its absence shows the tool was never started.
        File.Delete(LogFile)

        Dim Titles As List(Of String) = RunProgram(
            Sub(Main)
                ' An empty source gives the Error dialog and no run.
                Main.txtSource.Text = ""
                Main.txtDest.Text = Path.Combine(Root, "target")
                Main.btnStart.PerformClick()
                Main.txtSource.Text = Path.Combine(Root, "source")
                ' This target is missing and lies inside the source. It is created on Yes, and the
                ' warning that follows stops the start even though it too is answered Yes.
                Main.txtDest.Text = Path.Combine(Root, "source", "inside")
                Main.btnStart.PerformClick()
                Expect(False, File.Exists(LogFile), "tool not run")
                ' A missing target outside the source is created on Yes and then synced.
                Main.txtDest.Text = Path.Combine(Root, "new")
                Main.btnStart.PerformClick()
                Expect(True, File.Exists(Path.Combine(Root, "new", "a.txt")), "missing target created and synced")
            End Sub, DialogResult.Yes)

        ' The missing target inside the source is created on Yes before the containment warning.
        Expect("Error|Information|Warning|Information", String.Join("|", Titles), "dialogs")
    End Sub

    Public Shared Sub FolderButtonsTakeThePickedFolderAndKeepTheTypedOneOnCancel()
        Dim Saved As New Settings With {.FolderSource = "/data/source", .FolderDestination = "/data/target"}
        Saved.Save(Path.Combine(MyPath, "settings.xml"))

        RunProgram(
            Sub(Main)
                Main.txtDest.Text = "/data/typed"
                Main.btnDest.PerformClick()
                ' Answered with OK, the picker returns the saved target, not the typed text.
                Expect("/data/target", Main.txtDest.Text, "target picked")
            End Sub)
        RunProgram(
            Sub(Main)
                Main.txtSource.Text = "/data/typed"
                Main.btnSource.PerformClick()
                ' Cancel leaves the box unchanged.
                Expect("/data/typed", Main.txtSource.Text, "source after Cancel")
            End Sub, DialogResult.Cancel)
    End Sub

    Public Shared Sub AboutShowsNameVersionAndDescription()
        File.Delete(Path.Combine(MyPath, "settings.xml"))

        Dim Titles As List(Of String) = RunProgram(
            Sub(Main)
                Main.menuAbout_Fsyncgui.PerformClick()
                ' The dialog has closed by now but is only hidden, so the labels of the default
                ' instance can still be read.
                Dim About As formAbout = Global.SincroFF.My.MyProject.Forms.formAbout
                Expect("SincroFF 1.0", About.lblName.Text, "name and version")
                ' Settings were deleted, so this is the English description.
                Expect(Lang.Description, About.lblDescription.Text, "description")
                Expect(True, About.picLogo.Image IsNot Nothing, "picture")
            End Sub)

        ' The title joins Lang.About and the product name, so it shows the English text here.
        Expect("&About SincroFF", String.Join("|", Titles), "dialog")
    End Sub

End Class
