''' <summary>
''' Calls the validation and file-reading functions directly to pin down their rules. These cover
''' numeric ranges, species codes against the loaded list, and size, layer, height and crown
''' diameter rules chosen by the species' model code. They also cover header fields against the
''' settings file and how short or unusual parameter, settings and plot files are read. Most tests
''' load Ui.SpeciesFile first, since the size and layer rules take a species code. The functions
''' report through message boxes, so where a box asks a question, the reply given to Ui.Run decides
''' the result.
''' </summary>
Public Class RuleTests
    Inherits UiTest

    <Fact>
    Public Sub ValidateNumTakesRangeEndsAsksOutsideAndBlankOnlyWhenAllowed()
        Dim seen = Ui.Run(Sub()
                              ' Both ends of the range are accepted.
                              Assert.True(fValidateNum("0", "Point", 0, 100))
                              Assert.True(fValidateNum("100", "Point", 0, 100))
                              ' An out-of-range value asks a question: Yes accepts it, and No
                              ' refuses the same value.
                              Assert.True(fValidateNum("450", "Height", 1, 400))
                              Assert.False(fValidateNum("450", "Height", 1, 400))
                              ' A blank passes only when the optional last argument is True.
                              ' Otherwise it is refused with a message ending in the empty value.
                              Assert.True(fValidateNum("", "DBH", 0, 300, True))
                              Assert.False(fValidateNum("", "DBH", 0, 300))
                          End Sub, MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Ok)
        Assert.StartsWith("Height Error (1-400) 450", seen(0))
        Assert.Equal("Blank or Non-Numeric DBH Value: ", seen(2))
    End Sub

    <Fact>
    Public Sub SpeciesCheckedAgainstListOrRangeWhenNoList()
        Dim seen = Ui.Run(Sub()
                              ' Without a list, text codes give -9, numbers in range come back as
                              ' themselves, and 2000 gives -1 after the range box.
                              Assert.Equal(-9, fValSpecies("ZZZ", 0, 1000))
                              Assert.Equal(-9, fValSpecies("-", 0, 1000))
                              Assert.Equal(42, fValSpecies("42", 0, 1000))
                              Assert.Equal(-1, fValSpecies("2000", 0, 1000))
                          End Sub, MsgBoxResult.No, MsgBoxResult.Ok)
        Assert.Equal("Species Code # Not In Range: 0-1000", seen(1))
        Ui.LoadSpecies(Dir)
        seen = Ui.Run(Sub()
                          Assert.Equal(20, fValSpecies("20", 0, 1000))
                          ' The abbreviation is matched without regard to case and returns its
                          ' code, 1.
                          Assert.Equal(1, fValSpecies("pipo", 0, 1000))
                          Assert.Equal(-1, fValSpecies("5", 0, 1000))
                          ' Once a list is loaded, 9999 is reported as not in the list rather than
                          ' out of range.
                          Assert.Equal(-1, fValSpecies("9999", 0, 1000))
                          ' Unknown text asks a question: Yes gives -9, while No on the same code
                          ' gives -1.
                          Assert.Equal(-9, fValSpecies("ZZZ", 0, 1000))
                          Assert.Equal(-1, fValSpecies("ZZZ", 0, 1000))
                      End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.No)
        Assert.Equal({"Species Code # Not In List: 5", "Species Code # Not In List: 9999"}, seen.Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub SizeRulesFollowSpeciesModel()
        Ui.LoadSpecies(Dir)
        Dim seen = Ui.Run(Sub()
                              ' Code 10 is FWD: size 10 passes, while 25 and blank are refused.
                              ' CWD (code 11) takes 25.
                              Assert.True(fValDBH("10", 10, 0, 300))
                              Assert.False(fValDBH("25", 10, 0, 300))
                              Assert.False(fValDBH("", 10, 0, 300))
                              Assert.True(fValDBH("25", 11, 0, 300))
                              ' A blank size for the tree code 1 opens two boxes, the blank
                              ' message and the range message.
                              Assert.False(fValDBH("", 1, 0, 300))
                              ' Code 20 is a shrub, so a blank size passes, but text is still
                              ' refused.
                              Assert.True(fValDBH("", 20, 0, 300))
                              Assert.False(fValDBH("abc", 20, 0, 300))
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.Equal({"Invalid DBH/Size for FWD:25", "Invalid DBH/Size for FWD:", "Blank or Non-Numeric DBH Value: ", "DBH Value Blank or Not in Range: 0-300", "Invalid Text in DBH Field: abc"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub LayerRulesFollowSpeciesCategory()
        Ui.LoadSpecies(Dir)
        Dim seen = Ui.Run(Sub()
                              ' Trees: position 1-3, alone or with decay class 2-5; 0 is a trace.
                              Assert.True(fValCrownPosition("2", 1))
                              ' Two digits join position 3 with decay class 5, on the tree code 2.
                              Assert.True(fValCrownPosition("35", 2))
                              Assert.False(fValCrownPosition("26", 1))
                              Assert.False(fValCrownPosition("4", 1))
                              Assert.True(fValCrownPosition("0", 1))
                              ' Shrub and herb: 3 or 4.
                              Assert.True(fValCrownPosition("4", 21))
                              Assert.False(fValCrownPosition("5", 20))
                              ' Barren by abbreviation: FWD 5-6, CWD 5, 7 or 51-55, PRO 5 or 8, others 5 or 0.
                              Assert.True(fValCrownPosition("6", 10))
                              Assert.False(fValCrownPosition("7", 10))
                              Assert.True(fValCrownPosition("52", 11))
                              Assert.False(fValCrownPosition("6", 11))
                              Assert.True(fValCrownPosition("8", 12))
                              Assert.False(fValCrownPosition("3", 13))
                              ' Urban: 5.
                              Assert.True(fValCrownPosition("5", 30))
                              Assert.False(fValCrownPosition("4", 30))
                              ' 9 passes for all; blank for none.
                              Assert.True(fValCrownPosition("9", 20))
                              Assert.False(fValCrownPosition("", 1))
                              Assert.False(fValCrownPosition("-", 1))
                          End Sub, Enumerable.Repeat(Of Object)(MsgBoxResult.Ok, 10).ToArray())
        ' Index 2 is the trace notice for "0", since the refusals of "26" and "4" take indexes 0
        ' and 1.
        Assert.Equal("Entering Trace Element CP = 0 ", seen(2))
        ' Index 5 is CWD refusing 6, and its message lists only 5 and 7, not 51-55.
        Assert.Equal("Valid CP Values for CWD:[5,7] 6", seen(5))
    End Sub

    <Fact>
    Public Sub HeightAndCrownDiameterNeedValueForTreesOnly()
        Ui.LoadSpecies(Dir)
        Dim seen = Ui.Run(Sub()
                              ' A blank height for a tree opens two boxes; for the shrub code 20 a
                              ' blank passes.
                              Assert.False(fValHeight("", 1, 1, 400))
                              Assert.True(fValHeight("", 20, 1, 400))
                              Assert.False(fValHeight("tall", 20, 1, 400))
                              Assert.False(fValCrownDiameter("500", 2, 0, 100))
                              Assert.True(fValCrownDiameter("", 20, 0, 100))
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.No, MsgBoxResult.Ok)
        Assert.Equal({"Blank or Non-Numeric Height Value: ", "Height is Blank or Out of Range: 1-400", "Non-number Height: tall"}, seen.Take(3).ToArray())
    End Sub

    <Fact>
    Public Sub HeaderCheckedAgainstSettings()
        ' txtCrew is a text field whose blank is refused, txtAzimuth is a number in 0-360, and
        ' txtPolygon is a text field.
        Dim file As String = Ui.WriteFile(Dir, "settings.dat", ":settings", ":field,txtCrew,text,FALSE,0,0",
                                          ":field,txtAzimuth,number,TRUE,0,360", ":field,txtPolygon,text,TRUE,0,0")
        Dim seen = Ui.Run(Sub()
                              ' The file reply answers the dialog that fLoadSettingsFile opens
                              ' itself.
                              Assert.True(fLoadSettingsFile())
                              ' With every field blank, only txtCrew is reported, in a single box.
                              Assert.False(fValHeaderCtrl(Ui.Main))
                              Ui.Main.txtCrew.Text = "AB"
                              Ui.Main.txtAzimuth.Text = "400"
                              ' An azimuth of 400 asks a question, and the No reply makes the
                              ' check fail.
                              Assert.False(fValHeaderCtrl(Ui.Main))
                              Ui.Main.txtAzimuth.Text = "90"
                              Ui.Main.txtPolygon.Text = "North, upper"
                              ' A comma is refused in text fields.
                              Assert.False(fValHeaderCtrl(Ui.Main))
                              Ui.Main.txtPolygon.Text = "North"
                              Assert.True(fValHeaderCtrl(Ui.Main))
                          End Sub, file, MsgBoxResult.Ok, MsgBoxResult.No, MsgBoxResult.Ok)
        Assert.Equal("Blank value not allowed in txtCrew", seen(1))
        Assert.StartsWith("txtAzimuth Error (0-360) 400", seen(2))
        Assert.Equal("Comma in text field is not allowed: North, upper", seen(3))
    End Sub

    <Fact>
    Public Sub ParseStringSplitsOnCommas()
        ' Fields are trimmed and counted from 0, so index 2 is "number". An index past the end, or
        ' a Nothing string, gives "".
        Assert.Equal("number", fParseString(" :field, txtA ,number ", 2))
        Assert.Equal("", fParseString(":field,txtA,number", 5))
        Assert.Equal("", fParseString(Nothing, 0))
    End Sub

    <Fact>
    Public Sub ParameterFileGrowsForLargeCodeAndUsesDefaultGroup()
        ' A bare 1111 record is enough. Species before any G record fall into a default "Species"
        ' group, and code 750 grows the arrays past 500.
        Dim file As String = Ui.WriteFile(Dir, "big.dat", "1111", "0750 Picea abies    PIAB   C", "0003 Abies alba     ABAL   C", "")
        Dim seen = Ui.Run(Sub()
                              Assert.True(fLoadParameterFile())
                              Assert.Equal({"Species"}, gsaSpeciesGroup)
                              Assert.Equal(750, fValSpecies("750", 0, 1000))
                              Dim group = Global.TIApp.My.MyProject.Forms.frmSpList.trvSpecies.Nodes(0).Nodes(0)
                              ' Within a group the species nodes follow code order, so 3 comes
                              ' before 750 though the file lists 750 first.
                              Assert.Equal({3, 750}, group.Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).ToArray())
                          End Sub, file, MsgBoxResult.Ok)
        Assert.Equal("Loaded 1 Groups and 750Species", seen(1))
        ' Code 3 comes before the first G record. It ends up as a node straight under the root,
        ' after the groups, and the summary counts two groups.
        file = Ui.WriteFile(Dir, "early.dat", "1111", "0003 Abies alba     ABAL   C", "G    Trees", "0001 Pinus ponderosaPIPO   C")
        seen = Ui.Run(Sub()
                          Assert.True(fLoadParameterFile())
                          Dim root = Global.TIApp.My.MyProject.Forms.frmSpList.trvSpecies.Nodes(0)
                          Assert.Equal(1, CInt(root.Nodes(0).Nodes(0).Tag))
                          Assert.Equal(3, CInt(root.Nodes(2).Tag))
                      End Sub, file, MsgBoxResult.Ok)
        Assert.Equal("Loaded 2 Groups and 500Species", seen(1))
    End Sub

    <Fact>
    Public Sub PointFlagPastArrayEndGrowsArrayAndShowsOnce()
        ' Index 150 lies past the 100 that UiTest sizes the array to, so loading grows the array
        ' to that index.
        Dim file As String = Ui.WriteFile(Dir, "settings.dat", ":settings", ":pointflag,150,Gate")
        Dim seen = Ui.Run(Sub()
                              Assert.True(fLoadSettingsFile())
                              Assert.Equal(150, UBound(gsPointFlagArray))
                              Assert.True(fValPoint("150", 0, 200))
                              ' The flag box shows only on the first call for point 150, so "Gate"
                              ' appears once in seen.
                              Assert.True(fValPoint("150", 0, 200))
                              Assert.False(fValPoint("1.2.3", 0, 200))
                          End Sub, file, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.Equal({"Gate", "Non-Numeric Point Number: 1.2.3"}, seen.Skip(1).ToArray())
    End Sub

    <Fact>
    Public Sub PlotFileCutShortIsRefused()
        ' a.plt has no :point record and b.plt no :comment record, and each is refused with its
        ' own message.
        Dim noPoints As String = Ui.WriteFile(Dir, "a.plt", ":transin", "txtCrew,AB", "txtAzimuth,5")
        Dim noComment As String = Ui.WriteFile(Dir, "b.plt", ":transin", ":point,LCCode,Size,CDFreq,Layer", "1,PIPO,20,5,1,15", "2,QUAL,30,4,2,12")
        Dim seen = Ui.Run(Sub()
                              Assert.False(fLoadCSVData(noPoints))
                              Assert.False(fLoadCSVData(noComment))
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.Equal({"End of file before transect data", "End file before finding Comment data"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub EntryBoxesClearMoveAndSkipChecksWhenValidationOff()
        Ui.Run(Sub()
                   Ui.Main.chkValidation.Checked = False
                   ' With validation off, "x" in every box is entered as it is.
                   Ui.Entry("x", "x", "x", "x", "x", "x")
                   Ui.Main.cmdRowEnter.PerformClick()
                   Assert.Equal(1, Ui.Main.grdTransect.Items.Count)
                   ' Clear empties the middle four boxes and keeps the point and height.
                   Ui.Main.cmdClearRow.PerformClick()
                   Assert.Equal("x,,,,,x", Ui.Boxes())
                   Ui.Main.txtEntrySP.Select()
                   ' Right moves focus to the next entry box and Left back. Enter in the height
                   ' box moves focus to the "+" button.
                   Ui.Raise(Ui.Main.txtEntrySP, "OnKeyUp", New KeyEventArgs(Keys.Right))
                   Assert.Same(Ui.Main.txtEntryDBH, Ui.Main.ActiveControl)
                   Ui.Raise(Ui.Main.txtEntryDBH, "OnKeyUp", New KeyEventArgs(Keys.Left))
                   Assert.Same(Ui.Main.txtEntrySP, Ui.Main.ActiveControl)
                   Ui.Main.txtEntryHght.Select()
                   Ui.Raise(Ui.Main.txtEntryHght, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                   Assert.Same(Ui.Main.cmdRowEnter, Ui.Main.ActiveControl)
               End Sub)
    End Sub
End Class
