''' <summary>
''' Works the transect grid of the Trnsct tab as a user does. It covers the six entry boxes with the
''' "+"/"E" button, the grid's context menu for edit, insert and delete, header clicks that step the
''' point or open pick lists, and the fuel profile menu. Ui.Rows and Ui.Boxes read the grid and the
''' entry boxes back as comma-joined strings for the asserts. Tests that don't depend on species
''' rules enter rows through AddRows, with validation off.
''' </summary>
Public Class GridTests
    Inherits UiTest

    ''' <summary>Enters rows through the "+" button with validation off.</summary>
    Private Shared Sub AddRows(ParamArray rows()() As String)
        Ui.Main.chkValidation.Checked = False
        For Each row In rows
            Ui.Entry(row)
            Ui.Main.cmdRowEnter.PerformClick()
        Next
        ' Validation is on at a fresh start, as the first test relies on, so it is put back for
        ' whatever the test enters next.
        Ui.Main.chkValidation.Checked = True
    End Sub

    ''' <summary>
    ''' Any earlier selection is cleared first, because selecting a grid row loads that row into the
    ''' entry boxes.
    ''' </summary>
    Private Shared Sub SelectOnly(index As Integer)
        For Each item As ListViewItem In Ui.Main.grdTransect.Items
            item.Selected = False
        Next
        Ui.Main.grdTransect.Items(index).Selected = True
    End Sub

    <Fact>
    Public Sub EnterRowAddsValidRowsAndRefusesFirstBadField()
        ' The species list makes codes count against the list rather than a numeric range.
        Ui.LoadSpecies(Dir)
        Dim seen = Ui.Run(Sub()
                              ' A point flag set for point 2 is shown as a box when a point 2 row
                              ' is entered. It shows once here although two rows carry point 2.
                              gsPointFlagArray(2) = "Take the photo"
                              ' The lower-case code is accepted and stored as typed.
                              Ui.Entry("2", "pipo", "20", "5", "1", "15")
                              Ui.Main.cmdRowEnter.PerformClick()
                              Ui.Entry("2", "QUAL", "30", "4", "2", "12")
                              Ui.Main.cmdRowEnter.PerformClick()
                              ' After entry the new row is selected, and its values stay in the
                              ' boxes.
                              Assert.Equal({1}, Ui.Main.grdTransect.SelectedIndices.Cast(Of Integer).ToArray())
                              Assert.Equal("2,QUAL,30,4,2,12", Ui.Boxes())
                              ' Size 25 is refused for FWD by the species model rule, and only
                              ' that first bad field is reported; the "x" in the CD box never gets
                              ' a box.
                              Ui.Entry("3", "FWD", "25", "x", "6", "")
                              Ui.Main.cmdRowEnter.PerformClick()
                              Assert.Equal({"2,pipo,20,5,1,15", "2,QUAL,30,4,2,12"}, Ui.Rows())
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.Equal({"Take the photo", "Invalid DBH/Size for FWD:25"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub EditRowReplacesItInPlace()
        Ui.Run(Sub()
                   AddRows({"1", "PIPO", "20", "5", "1", "15"}, {"2", "QUAL", "30", "4", "2", "12"})
                   SelectOnly(0)
                   ' Edit on the selected row switches the button to "E".
                   Ui.Main.cmEdit.PerformClick()
                   Assert.Equal("E", Ui.Main.cmdRowEnter.Text)
                   Ui.Main.txtEntryDBH.Text = "x"
                   ' The non-numeric size is refused with one box, and edit mode stays on.
                   Ui.Main.cmdRowEnter.PerformClick()
                   Assert.Equal("E", Ui.Main.cmdRowEnter.Text)
                   Ui.Main.txtEntryDBH.Text = "33"
                   ' A valid value replaces row 0 in place, and the button returns to "+".
                   Ui.Main.cmdRowEnter.PerformClick()
                   Assert.Equal("+", Ui.Main.cmdRowEnter.Text)
                   Ui.Main.cmEdit.PerformClick()
                   Ui.Main.txtEntryHght.Text = "18"
                   ' Selecting another row during a second edit still leaves the typed height 18
                   ' in row 0, and loads row 1 into the boxes.
                   SelectOnly(1)
                   Assert.Equal({"1,PIPO,33,5,1,18", "2,QUAL,30,4,2,12"}, Ui.Rows())
                   Assert.Equal("2,QUAL,30,4,2,12", Ui.Boxes())
               End Sub, MsgBoxResult.Ok)
    End Sub

    <Fact>
    Public Sub InsertBlankRowAfterSelectedRow()
        Ui.Run(Sub()
                   AddRows({"1", "PIPO", "20", "5", "1", "15"}, {"2", "QUAL", "30", "4", "2", "12"})
                   SelectOnly(0)
                   ' Insert adds a row after the selection that carries only the point number, and
                   ' it starts edit mode on that row.
                   Ui.Main.cmInsertHere.PerformClick()
                   Assert.Equal({"1,PIPO,20,5,1,15", "1,,,,,", "2,QUAL,30,4,2,12"}, Ui.Rows())
                   Assert.Equal("E", Ui.Main.cmdRowEnter.Text)
                   Ui.Entry("1", "QUAL", "8", "2", "3", "4")
                   ' In edit mode the entry fills the inserted row instead of appending a new one.
                   Ui.Main.cmdRowEnter.PerformClick()
                   Assert.Equal({"1,PIPO,20,5,1,15", "1,QUAL,8,2,3,4", "2,QUAL,30,4,2,12"}, Ui.Rows())
               End Sub, MsgBoxResult.Ok)
    End Sub

    <Fact>
    Public Sub DeleteRowAfterOkAndRefuseWithoutSelection()
        Dim seen = Ui.Run(Sub()
                              AddRows({"1", "PIPO", "20", "5", "1", "15"}, {"2", "QUAL", "30", "4", "2", "12"})
                              SelectOnly(0)
                              Ui.Main.cmEdit.PerformClick()
                              ' Delete works while edit mode is on; the Ok reply to "Delete
                              ' Selected Item?" removes the selected row.
                              Ui.Main.cmDelete.PerformClick()
                              Assert.Equal({"2,QUAL,30,4,2,12"}, Ui.Rows())
                              Ui.Main.grdTransect.Items(0).Selected = False
                              ' With nothing selected, both Delete and Insert only show "Item Not
                              ' Selected" and leave the grid as it was.
                              Ui.Main.cmDelete.PerformClick()
                              Ui.Main.cmInsertHere.PerformClick()
                              Ui.Entry("3", "ABCO", "20", "5", "1", "15")
                              ' After the refused insert, the button appends at the end as usual.
                              Ui.Main.cmdRowEnter.PerformClick()
                              Assert.Equal({"2,QUAL,30,4,2,12", "3,ABCO,20,5,1,15"}, Ui.Rows())
                          End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Ok)
        Assert.Equal({"Delete Selected Item?", "Item Not Selected", "Item Not Selected"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub HeaderClicksStepPointOpenPlotSpeciesAndCanopyList()
        Ui.Run(Sub()
                   Ui.Entry("7", "", "", "", "", "")
                   ' A click on the point column header adds one to a numeric point box, 7 giving
                   ' 8. Non-numeric text such as "x" is left as it is.
                   Ui.Raise(Ui.Main.grdTransect, "OnColumnClick", New ColumnClickEventArgs(0))
                   Assert.Equal("8", Ui.Main.txtEntryPNT.Text)
                   Ui.Main.txtEntryPNT.Text = "x"
                   Ui.Raise(Ui.Main.grdTransect, "OnColumnClick", New ColumnClickEventArgs(0))
                   Assert.Equal("x", Ui.Main.txtEntryPNT.Text)
                   ' Column 1 opens the plot species list, and its Cancel closes it.
                   Ui.Raise(Ui.Main.grdTransect, "OnColumnClick", New ColumnClickEventArgs(1))
                   Assert.True(Global.TIApp.My.MyProject.Forms.frmPlotSpList.Visible)
                   Global.TIApp.My.MyProject.Forms.frmPlotSpList.MenuCancel.PerformClick()
                   ' Column 4 shows a picker with nine canopy positions. Choosing one writes its
                   ' leading number into the CP box and hides the picker.
                   Ui.Raise(Ui.Main.grdTransect, "OnColumnClick", New ColumnClickEventArgs(4))
                   Assert.True(Ui.Main.cboCanopyPos.Visible)
                   Assert.Equal(9, Ui.Main.cboCanopyPos.Items.Count)
                   Ui.Main.cboCanopyPos.SelectedItem = "3 Intermediate Veg"
                   Assert.Equal("3", Ui.Main.txtEntryCP.Text)
                   Assert.False(Ui.Main.cboCanopyPos.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlotSpeciesListOffersGridCodesOnce()
        Ui.Run(Sub()
                   AddRows({"1", "ABC", "", "", "1", ""}, {"1", "XYZ", "", "", "1", ""}, {"2", "ABC", "", "", "1", ""})
                   Dim list As frmPlotSpList = Global.TIApp.My.MyProject.Forms.frmPlotSpList
                   Ui.Raise(Ui.Main.grdTransect, "OnColumnClick", New ColumnClickEventArgs(1))
                   Ui.Raise(list, "OnActivated", EventArgs.Empty) ' a window manager's part; Xvfb has none
                   ' The list holds each code of the grid once, in first-seen order, so ABC
                   ' appears once although two rows carry it.
                   Assert.Equal({"ABC", "XYZ"}, list.lstPlotSpecies.Items.Cast(Of String).ToArray())
                   list.lstPlotSpecies.SelectedItem = "XYZ"
                   Assert.Equal("XYZ", Ui.Main.txtEntrySP.Text)
                   Assert.False(list.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProjectSpeciesListSetsSpeciesAndPresets()
        Ui.LoadSpecies(Dir)
        Ui.Run(Sub()
                   Ui.Main.menuUtil_PlotSpecies.PerformClick()
                   Dim list As frmSpList = Global.TIApp.My.MyProject.Forms.frmSpList
                   Assert.True(list.Visible)
                   ' This is the first species of the third group, Ground, which is FWD (code 10).
                   ' Choosing it also presets size 1, an empty CD and layer 5.
                   list.trvSpecies.SelectedNode = list.trvSpecies.Nodes(0).Nodes(2).Nodes(0)
                   Assert.Equal("FWD,1,,5", String.Join(",", {Ui.Main.txtEntrySP.Text, Ui.Main.txtEntryDBH.Text, Ui.Main.txtEntryCD.Text, Ui.Main.txtEntryCP.Text}))
                   Assert.False(list.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub FuelProfileRowsFollowLastPointOnYesOnly()
        Ui.Run(Sub()
                   AddRows({"12", "PIPO", "20", "5", "1", "15"})
                   ' Each click asks first. No leaves the grid alone, and Yes adds five rows at
                   ' the point after the last row's point.
                   Ui.Main.menuUtil_FuelProfiles.PerformClick()
                   Assert.Equal(1, Ui.Main.grdTransect.Items.Count)
                   Ui.Main.menuUtil_FuelProfiles.PerformClick()
                   ' The last point was 12, so the new rows are at point 13: FWD sizes 1, 10 and
                   ' 100 on layer 6, then CWD on 7 and PRO on 8, each with CD 0.
                   Assert.Equal({"12,PIPO,20,5,1,15", "13,FWD,1,0,6,", "13,FWD,10,0,6,", "13,FWD,100,0,6,", "13,CWD,,0,7,", "13,PRO,,0,8,"}, Ui.Rows())
                   SelectOnly(4)
                   Assert.Equal("13,CWD,,0,7,", Ui.Boxes())
                   ' With a blank point box the ROCK row is still entered, because validation is
                   ' off inside AddRows.
                   AddRows({"", "ROCK", "", "", "5", ""})
                   Ui.Main.menuUtil_FuelProfiles.PerformClick()
                   ' The third click, answered No, adds nothing: six rows plus ROCK.
                   Assert.Equal(7, Ui.Main.grdTransect.Items.Count)
               End Sub, MsgBoxResult.No, MsgBoxResult.Yes, MsgBoxResult.No)
    End Sub
End Class
