''' <summary>
''' Checks the main window as the program's start leaves it, and the Setup and Help actions: the tab
''' set, the version label, choosing the data folder, the date picker, the missing help pages, and
''' the About and Exit menus.
''' </summary>
Public Class StartTests
    Inherits UiTest

    <Fact>
    Public Sub StartShowsMainWindow()
        Ui.Run(Sub()
                   Assert.Equal({"Setup", "Header", "Site", "User", "Trnsct", "Comm"}, Ui.Main.TabControl.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
                   Assert.Equal("10.1.0", Ui.Main.lblVersion.Text)
                   ' The box shows ApplicationData even though UiTest has set gsDataDirectory to
                   ' the test folder.
                   Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Ui.Main.txtDataPath.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetDataFolderTakesChosenFolderForSaves()
        ' The folder is made under Dir, which NewFolder places under the home folder, so the
        ' folder dialog's tree can reach it.
        Dim chosen As String = Directory.CreateDirectory(Path.Combine(Dir, "plots")).FullName
        Ui.Run(Sub()
                   Ui.Main.cmdSetDataPath.PerformClick()
                   Assert.Equal(chosen, Ui.Main.txtDataPath.Text)
                   ' The menu's folder dialog is answered with Nothing, which cancels it and keeps
                   ' the folder chosen by the button.
                   Ui.Main.mnuSetDataPath.PerformClick()
                   Assert.Equal(chosen, gsDataDirectory)
                   Ui.Main.txtPlotID.Text = "zzt2"
                   Ui.Main.chkValidation.Checked = False
                   Ui.Main.cmdSave.PerformClick()
               End Sub, chosen, Nothing, MsgBoxResult.Ok)
        ' With an empty GPS target the file name ends in an underscore, and the plot lands in the
        ' chosen folder.
        Assert.True(File.Exists(Path.Combine(chosen, "ZZT2_.plt")))
    End Sub

    <Fact>
    Public Sub DatePickerFillsDateBox()
        Ui.Run(Sub()
                   Ui.Main.TabControl.SelectedTab = Ui.Main.tabHeader
                   Ui.Main.DateTimePicker1.Value = New Date(2026, 5, 4)
                   ' When the picker is validated, its value is copied into txtDate as a short
                   ' date.
                   Ui.Raise(Ui.Main.DateTimePicker1, "OnValidated", EventArgs.Empty)
                   Assert.Equal(New Date(2026, 5, 4).ToShortDateString(), Ui.Main.txtDate.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpPagesMissingAreReported()
        ' Both help items look in TransIn10p under ApplicationData and report the same folder.
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\TransIn10p"
        Dim seen = Ui.Run(Sub()
                              Ui.Main.mnuHelp_FieldProc.PerformClick()
                              Ui.Main.mnuHelp_TransInHelp.PerformClick()
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.Equal({"Sorry, help file not found in: " & folder, "Sorry, help file not found in: " & folder}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndCopyright()
        Ui.Run(Sub()
                   ' The About form copies its labels from the main form when it loads, and Done
                   ' only hides it.
                   Ui.Main.mnuHelp_About.PerformClick()
                   Dim about As frmAbout = Global.TIApp.My.MyProject.Forms.frmAbout
                   Assert.True(about.Visible)
                   Assert.Equal("10.1.0", about.lblVersion.Text)
                   Assert.Equal(Ui.Main.Text, about.lblTitle.Text)
                   Assert.Equal(Ui.Main.lblIXVAROCopyright.Text, about.lblCopyright.Text)
                   about.MenuDone.PerformClick()
                   Assert.False(about.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAnsweredNoKeepsProgramOpen()
        Dim seen = Ui.Run(Sub()
                              ' No to the exit question leaves the main window open.
                              Ui.Main.mnuExit.PerformClick()
                              Assert.True(Ui.Main.Visible)
                          End Sub, MsgBoxResult.No)
        Assert.Equal("Are You Sure You Want to Exit?", seen(0))
    End Sub
End Class
