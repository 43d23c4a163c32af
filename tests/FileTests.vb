''' <summary>
''' Drives the main form's file actions through its buttons and menus: loading a species parameter
''' file and a settings file, saving a plot with its backup, editing a saved plot and starting a new
''' one. Each test queues replies for the dialogs its action opens, in the order they open. Ui.Run
''' returns the dialog texts in that same order, so a file dialog's title is at index 0 and the
''' message box after it is at index 1. Every test starts on a fresh main form with its own empty
''' data folder, given by UiTest.
''' </summary>
Public Class FileTests
    Inherits UiTest

    <Fact>
    Public Sub LoadParameterFileFillsSpeciesAndTree()
        ' SpeciesFile holds nine species under three G records. The summary count checked below is
        ' not that record count: it stays at 500 here and reaches 750 once a code of 750 is
        ' loaded.
        Dim file As String = Ui.SpeciesFile(Dir)
        Dim seen = Ui.Run(Sub()
                              Ui.Main.cmdParamFile.PerformClick()
                              Assert.True(gbSpeciesLoaded)
                              Assert.Equal(file, Ui.Main.txtParamFile.Text)
                              ' gsaSpecies is indexed first by field and then by species code. For
                              ' code 1 the four fields are name, abbreviation, model code and
                              ' group name.
                              Assert.Equal({"Pinus ponderosa", "PIPO", "C", "Trees"}, {gsaSpecies(0, 1), gsaSpecies(1, 1), gsaSpecies(2, 1), gsaSpecies(3, 1)})
                              Assert.Equal("ARCTO", gsaSpeciesAlpha(20))
                              ' The group array has four slots although the file names three
                              ' groups, and the last slot stays Nothing.
                              Assert.Equal({"Trees", "Shrubs", "Ground", Nothing}, gsaSpeciesGroup)
                              ' The species tree has one root node, then a node for each group,
                              ' with that group's species nested under it.
                              Dim groups = Global.TIApp.My.MyProject.Forms.frmSpList.trvSpecies.Nodes(0).Nodes
                              Assert.Equal("Shrubs", groups(1).Text)
                              ' Species node text pads the name to 16 characters before the
                              ' abbreviation. "Manzanita" has 9 characters, so 7 spaces follow;
                              ' "Bunchgrass" has 10, so 6 spaces follow.
                              Assert.Equal({"Manzanita       ARCTO", "Bunchgrass      FEID"}, groups(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
                          End Sub, file, MsgBoxResult.Ok)
        Assert.Equal("Loaded 4 Groups and 500Species", seen(1))
    End Sub

    <Fact>
    Public Sub ParameterFileWithoutMarkerCanBeCancelledAndNoFileIsRefused()
        ' Valid parameter files here start with a 1111 record, and this file does not.
        Dim file As String = Ui.WriteFile(Dir, "other.dat", "not a parameter file", "0001 Pinus ponderosaPIPO   C")
        Dim seen = Ui.Run(Sub()
                              ' Called directly, fLoadParameterFile opens its own file dialog.
                              ' Cancel on the "Invalid first record" box makes it return False and
                              ' leaves gbSpeciesLoaded unset.
                              Assert.False(fLoadParameterFile())
                              Assert.False(gbSpeciesLoaded)
                              ' The menu's file dialog is answered with Nothing, which cancels it,
                              ' and the Ok reply closes the "File Not Selected" box. Indexes 0 and
                              ' 2 of seen are the two file dialog titles.
                              Ui.Main.mnuOpenParamFile.PerformClick()
                          End Sub, file, MsgBoxResult.Cancel, Nothing, MsgBoxResult.Ok)
        Assert.StartsWith("Invalid first record", seen(1))
        Assert.Equal("File Not Selected, Species list not updated", seen(3))
    End Sub

    <Fact>
    Public Sub LoadSettingsFileAppliesRecords()
        ' The records are the :settings marker, a point flag for point 3, a text field, a picklist
        ' field whose trailing values become its items, a label record and a comment. The final
        ' empty line must not upset the loader.
        Dim file As String = Ui.WriteFile(Dir, "settings.dat", ":settings", ":pointflag,3,Photo point", ":field,txtCrew,text,FALSE,0,0",
                                          ":field,cboInterval,picklist,TRUE,0,0,5m,10m", ":label,lblCrew,Surveyors", ":comment,made by a test", "")
        Dim seen = Ui.Run(Sub()
                              Ui.Main.cmdSettingsFile.PerformClick()
                              Assert.Equal("Photo point", gsPointFlagArray(3))
                              ' txtCrew's record carries FALSE. Here that comes with a Wheat
                              ' background, and in RuleTests with a blank txtCrew being refused.
                              Assert.Equal(Color.Wheat, Ui.Main.txtCrew.BackColor)
                              Assert.Equal({"5m", "10m"}, Ui.Main.cboInterval.Items.Cast(Of String).ToArray())
                              ' The label shows only the first four characters of its new text:
                              ' "Surveyors" becomes "Surv".
                              Assert.Equal("Surv", Ui.Main.lblCrew.Text)
                              Assert.Equal(file, Ui.Main.txtSettingsFile.Text)
                          End Sub, file, MsgBoxResult.Ok)
        Assert.Equal("Settings file loaded.", seen(1))
    End Sub

    <Fact>
    Public Sub UnknownSettingsRecordCancelledLeavesSettingsUnset()
        ' ":colour" is not a record type the loader accepts.
        Dim file As String = Ui.WriteFile(Dir, "settings.dat", ":settings", ":colour,red")
        Dim seen = Ui.Run(Sub()
                              Ui.Main.mnuOpenSettingsFile.PerformClick()
                              ' Cancelling the unknown-record question ends the load before
                              ' gsSettingsFile is set, so it keeps the "" that UiTest gave it.
                              Assert.Equal("", gsSettingsFile)
                          End Sub, file, MsgBoxResult.Cancel)
        Assert.Equal("Unidentfied Record in Settings File, Continue?: :colour,red", seen(1))
    End Sub

    <Fact>
    Public Sub SavePlotWritesPlotAndBackup()
        ' No settings file is loaded, so saving warns first. The two Ok replies answer that
        ' warning and one further box.
        Dim seen = Ui.Run(Sub()
                              Ui.Main.txtPlotID.Text = "zzt1"
                              Ui.Main.txtGPSTarget.Text = "t3"
                              Ui.Main.txtCrew.Text = "AB"
                              Ui.Main.grdTransect.Items.Add(New ListViewItem({"1", "PIPO", "20", "5", "1", "15"}))
                              Ui.Main.txtComment.Text = "windy"
                              Ui.Main.cmdSave.PerformClick()
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.StartsWith("Settings file not defined", seen(0))
        ' The file name is the plot ID and GPS target, upper-cased and joined by an underscore:
        ' "zzt1" and "t3" give ZZT1_T3.plt, written in gsDataDirectory.
        Dim lines = File.ReadAllLines(Path.Combine(Dir, "ZZT1_T3.plt"))
        Assert.Equal(":transin", lines(0))
        ' Header fields are written as control name, comma, value.
        Assert.Contains("txtCrew,AB", lines)
        ' The file ends with the point header record, one comma-joined line per grid row, the
        ' :comment marker and the comment text.
        Assert.Equal({":point,LCCode,Size,CDFreq,Layer", "1,PIPO,20,5,1,15", ":comment", "windy"}, lines.Skip(lines.Length - 4).ToArray())
        ' The backup goes to ApplicationData with a name starting ZZT1_T3. UiTest.Dispose removes
        ' every ZZT*.plk file.
        Assert.NotEmpty(Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ZZT1_T3*.plk"))
    End Sub

    <Fact>
    Public Sub SaveRefusesWithoutPlotIdAndKeepsFileWhenOverwriteDeclined()
        ' An ID with an empty target gives a trailing underscore, so this file stands where a save
        ' of plot "zzt3" lands.
        Dim plot As String = Ui.WriteFile(Dir, "ZZT3_.plt", "kept")
        Dim seen = Ui.Run(Sub()
                              Ui.Main.chkValidation.Checked = False
                              Ui.Main.txtPlotID.Text = ""
                              ' An empty plot ID is refused before any file is looked at.
                              Assert.False(fSaveData())
                              Ui.Main.txtPlotID.Text = "zzt3"
                              ' Answering No to the overwrite question makes fSaveData return
                              ' False and leaves the old content in place.
                              Assert.False(fSaveData())
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.No)
        Assert.Equal({"Please enter plot ID before saving", "File already exists, overwrite?"}, seen.ToArray())
        Assert.Equal("kept", File.ReadAllText(plot).Trim())
    End Sub

    <Fact>
    Public Sub EditPlotRestoresSavedPlot()
        ' A second folder lets the test see that opening the plot moves gsDataDirectory back to
        ' the plot's own folder.
        Dim other As String = Ui.NewFolder()
        Dim plot As String = Path.Combine(Dir, "ZZT4_T1.plt")
        Ui.Run(Sub()
                   Ui.Main.chkValidation.Checked = False
                   Ui.Main.txtPlotID.Text = "zzt4"
                   Ui.Main.txtGPSTarget.Text = "t1"
                   Ui.Main.cboInterval.Text = "12"
                   Ui.Main.grdTransect.Items.Add(New ListViewItem({"1", "PIPO", "20", "5", "1", "15"}))
                   Ui.Main.grdTransect.Items.Add(New ListViewItem({"2", "FWD", "10", "0", "6", ""}))
                   Ui.Main.txtComment.Text = "windy"
                   Assert.True(fSaveData())
                   ' The Yes reply confirms the new plot. The replies then go in turn to the
                   ' save's box, this question, the edit file dialog and the load's box.
                   Ui.Main.mnuNewPlot.PerformClick()
                   gsDataDirectory = other
                   Ui.Main.cmdEditPlot.PerformClick()
                   Assert.Equal({"zzt4", "t1", "12", "windy"}, {Ui.Main.txtPlotID.Text, Ui.Main.txtGPSTarget.Text, Ui.Main.cboInterval.Text, Ui.Main.txtComment.Text})
                   ' The empty height of the FWD row comes back as an empty last field.
                   Assert.Equal({"1,PIPO,20,5,1,15", "2,FWD,10,0,6,"}, Ui.Rows())
                   Assert.Equal(plot, Ui.Main.txtEditFile.Text)
                   Assert.Equal(Dir, gsDataDirectory)
                   Assert.Equal(Dir, Ui.Main.txtDataPath.Text)
               End Sub, MsgBoxResult.Ok, MsgBoxResult.Yes, plot, MsgBoxResult.Ok)
        ' Only Dir is removed by UiTest, so the extra folder is deleted here.
        Directory.Delete(other)
    End Sub

    <Fact>
    Public Sub EditPlotRefusesOtherFiles()
        ' A .plt extension alone is not enough, because the first line is not ":transin".
        Dim file As String = Ui.WriteFile(Dir, "notes.plt", "just notes", ":point")
        Dim seen = Ui.Run(Sub()
                              Ui.Main.mnuEdit.PerformClick()
                              Assert.Empty(Ui.Main.grdTransect.Items)
                              Assert.Equal("", Ui.Main.txtEditFile.Text)
                          End Sub, file, MsgBoxResult.Ok, MsgBoxResult.Ok)
        ' Skip(1) drops the file dialog title, leaving the refusal and the load error.
        Assert.Equal({"Not a transect file, Please reselect the edit file.", "Error:Plot Data Not Loaded"}, seen.Skip(1).ToArray())
    End Sub

    <Fact>
    Public Sub NewPlotClearsEntriesButKeepsSetup()
        Ui.Run(Sub()
                   Ui.Main.txtCrew.Text = "AB"
                   Ui.Main.cboInterval.Text = "12"
                   Ui.Main.grdTransect.Items.Add(New ListViewItem({"1", "PIPO", "20", "5", "1", "15"}))
                   Ui.Main.mnuNewPlot.PerformClick()
                   Assert.Equal({"", ""}, {Ui.Main.txtCrew.Text, Ui.Main.cboInterval.Text})
                   Assert.Empty(Ui.Main.grdTransect.Items)
                   ' txtDataPath still shows the ApplicationData folder the form starts with,
                   ' because UiTest sets only gsDataDirectory and not this box.
                   Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Ui.Main.txtDataPath.Text)
               End Sub, MsgBoxResult.Yes)
    End Sub
End Class
