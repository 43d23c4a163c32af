Option Strict Off
Option Explicit On

''' <summary>
''' One form owns the whole entry screen. Grid edits go through a two-mode "+" button:
''' cmdRowEnter.Text equal to "E" means the entry boxes are replacing row gEditRow, and any other
''' text means they are appended as a new row. cmEdit_Click and cmInsertHere_Click enter that mode.
''' cmdRowEnter_Click (once the entry passes) and grdTransect_SelectedIndexChanged leave it, and
''' so do deleting the row, New Plot and Edit Plot.
''' </summary>
Public Class frmTransIn

    Private Sub frmTransIn_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The data directory starts as the user's roaming ApplicationData folder. The Set Data
        ' Folder button and menu item both go through fGetDataPath to change it.
        gsDataDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)

        txtDataPath.Text = gsDataDirectory

        ' The canopy-position list stays hidden until the CP column header is clicked. It hides
        ' itself again once a value is picked or it loses focus.
        cboCanopyPos.Visible = False
        Call fLoadCanopyPosValues()

        lblVersion.Text = gsVersion

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Save only Plot Data File

        If fSaveData() = False Then
            MsgBox("Error Saving Transect Data")
        End If

    End Sub
    Private Sub grdTransect_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles grdTransect.ColumnClick
        ' The column index follows the header order set in the designer: Pnt, Species, DBH, CD,
        ' CP, HT.
        Select Case e.Column
            Case 0
                'Point
                If IsNumeric(txtEntryPNT.Text) Then
                    ' Clicking the Pnt header steps the point number on by one, so "7" becomes 8.
                    ' An empty or non-numeric box is left alone.
                    txtEntryPNT.Text = CInt(txtEntryPNT.Text) + 1
                End If
            Case 1
                'Species
                frmPlotSpList.Show()
            Case 2
                'DBH
            Case 3
                'Class
            Case 4
                'Canopy Position
                If cboCanopyPos.Enabled = True Then
                    cboCanopyPos.Visible = True
                End If
            Case 5
                'Height

        End Select

    End Sub

    Private Sub grdTransect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdTransect.SelectedIndexChanged
        Dim lviGrid As ListViewItem
        ' This event fires when a row is selected and again when the selection is cleared. The
        ' Count check skips the cleared case.
        Dim lci As System.Windows.Forms.ListView.SelectedIndexCollection = grdTransect.SelectedIndices

        If lci.Count > 0 Then
            ' The row the user clicked is captured before any pending edit is written. The entry
            ' boxes are then filled from this row, not from the row being edited.
            lviGrid = grdTransect.Items.Item(lci.Item(0))

            ' If an edit was pending when another row is clicked, it is committed to gEditRow, the
            ' row chosen when editing began. It does not go to the newly clicked row.
            If cmdRowEnter.Text = "E" Then
                '   EDIT TRANSECT DATA
                cmdRowEnter.Text = "+"
                cmdRowEnter.BackColor = Color.PowderBlue

                'validate data
                If fValidateTransect() Then
                    If fReplaceRow(gEditRow) Then 'edit the transect grid
                        'edit was successful
                        gEditRow = -1
                    Else
                        MsgBox("Error Editting Row.", , "TransIn Error")
                    End If
                End If

            End If
            'load text to be sure of exact state
            Call fLoadDataEntryBoxes(lviGrid)
        End If

    End Sub

    Private Sub txtEntrySP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEntrySP.KeyUp
    End Sub

    Private Sub cmdRowEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRowEnter.Click
        If cmdRowEnter.Text = "E" Then
            '   EDIT TRANSECT DATA
            'validate data
            If fValidateTransect() Then
                ' Edit mode is left only once the entry passes, so a refused entry can be mended
                ' and entered again into the same row.
                cmdRowEnter.Text = "+"
                cmdRowEnter.BackColor = Color.PowderBlue
                ' gEditRow is reset to -1 only after a successful replace. A failed replace keeps
                ' the old index.
                If fReplaceRow(gEditRow) Then 'edit the transect grid
                    grdTransect.Items.Item(gEditRow).Selected = True
                    grdTransect.Items.Item(gEditRow).Focused = True
                    grdTransect.EnsureVisible(gEditRow)

                    gEditRow = -1
                Else
                    MsgBox("Row Edit Failed.", , "TransIn Error")
                End If

                txtEntrySP.Focus()
            End If
        Else
            '   ADD TRANSECT DATA
            'validate data
            If fValidateTransect() Then
                If fAddRow() Then 'add to the transect grid
                    ' After fAddRow the new row is expected to be the last item. Selecting it
                    ' raises SelectedIndexChanged, which reloads the entry boxes from the row just
                    ' added.
                    grdTransect.Items.Item(grdTransect.Items.Count - 1).Selected = True
                    grdTransect.Items.Item(grdTransect.Items.Count - 1).Focused = True
                    grdTransect.EnsureVisible(grdTransect.Items.Count - 1)

                    txtEntrySP.Focus()
                End If
            End If

        End If

    End Sub
    Private Sub cboCanopyPos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCanopyPos.LostFocus
        cboCanopyPos.Visible = False


    End Sub

    Private Sub cboCanopyPos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCanopyPos.SelectedValueChanged
        ' The stored canopy position is the 1-based list position. Picking the third entry (index
        ' 2) writes "3".
        txtEntryCP.Text = cboCanopyPos.SelectedIndex + 1
        cboCanopyPos.Visible = False


    End Sub

    Private Sub txtEntry_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntryPNT.GotFocus, txtEntryCP.GotFocus, txtEntryCD.GotFocus, txtEntryDBH.GotFocus, txtEntrySP.GotFocus, txtEntryHght.GotFocus
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Selecting all text on entry lets a typed value replace the old one instead of being
        ' appended to it.
        txt.SelectAll()

    End Sub

    Private Sub txtEntry_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEntryPNT.KeyUp, txtEntryCP.KeyUp, txtEntryCD.KeyUp, txtEntryDBH.KeyUp, txtEntrySP.KeyUp, txtEntryHght.KeyUp
        If e.KeyCode = Keys.Left Then
            e.Handled = True
            Dim ct As Control = CType(sender, Control)
            ' Left steps backward through the tab order. The other arguments limit movement to
            ' tab-stop controls, include nested controls and wrap at the ends.
            SelectNextControl(ct, False, True, True, True)
        ElseIf e.KeyCode = Keys.Right Or e.KeyCode = Keys.Enter Then
            e.Handled = True
            Dim ct As Control = CType(sender, Control)
            ' Right and Enter step forward. Designer tab indices run Pnt 1, Species 2, DBH 3, CD
            ' 4, CP 5, Height 6, "+" 7, so Enter in Height lands on the "+" button. The grid and
            ' the canopy list are not tab stops, so they are skipped.
            SelectNextControl(ct, True, True, True, True)
        End If


    End Sub


    Private Sub cmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEdit.Click

        If grdTransect.SelectedIndices.Count > 0 Then
            ' Entering edit mode does not load the boxes here. They already hold the selected row,
            ' because SelectedIndexChanged filled them when it was selected.
            cmdRowEnter.Text = "E"
            cmdRowEnter.BackColor = Color.HotPink
            gEditRow = grdTransect.SelectedIndices.Item(0)
            txtEntryPNT.Focus()
            txtEntryPNT.SelectAll()


        End If

    End Sub

    Private Sub cmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDelete.Click
        Dim lviTrns As ListViewItem
        Dim lci As System.Windows.Forms.ListView.SelectedIndexCollection = grdTransect.SelectedIndices

        ' Delete acts only when a row is selected (the grid allows one at a time). With none
        ' selected, the user gets the "not selected" message.
        If lci.Count = 1 Then
            If MsgBox("Delete Selected Item?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                lviTrns = grdTransect.Items.Item(lci.Item(0))
                grdTransect.Items.Remove(lviTrns)
                ' The row being edited is the selected one, so deleting it ends the edit.
                cmdRowEnter.Text = "+"
                cmdRowEnter.BackColor = Color.PowderBlue
                gEditRow = -1

            End If
        Else
            MsgBox("Item Not Selected")
        End If

    End Sub
    Private Sub cmInsertHere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmInsertHere.Click
        'insert Blank Row at selected location
        Dim lci As System.Windows.Forms.ListView.SelectedIndexCollection = grdTransect.SelectedIndices

        Dim insertHere As Integer

        If lci.Count = 1 Then
            If MsgBox("Insert Here?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                'add new row
                insertHere = lci.Item(0) + 1

                If fInsertRow(insertHere) Then
                    'highlight new row
                    grdTransect.Items.Item(insertHere).Selected = True
                    grdTransect.Items.Item(insertHere).Focused = True
                    grdTransect.EnsureVisible(insertHere)

                    cmdRowEnter.Text = "E"
                    cmdRowEnter.BackColor = Color.HotPink
                    gEditRow = insertHere

                Else
                    MsgBox("Insert Error", , "TransIn Error")
                End If

            End If
        Else
            MsgBox("Item Not Selected")
        End If

    End Sub


    Private Sub cmdParamFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdParamFile.Click
        ' Whether the load succeeded is not acted on here. The menu path at mnuOpenParamFile_Click
        ' ignores the result as well.
        If fLoadParameterFile() = False Then

        End If


    End Sub

    Private Sub cmdSetDataPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetDataPath.Click
        Call fGetDataPath()

    End Sub

    Private Sub cmdEditPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditPlot.Click
        ' The result of fStartPlotEditing is not acted on. The Edit Plot menu item calls the same
        ' function.
        If Not fStartPlotEditing() Then
            'error editing plot
        Else

        End If
    End Sub

    Private Sub DateTimePicker1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.Validated
        ' The header date box takes the picker's short-format text when the picker is validated.
        ' Until then, txtDate can be typed into independently.
        txtDate.Text = DateTimePicker1.Text
    End Sub

    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
        Call fStartPlotEditing()
    End Sub

    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If fSaveData() = False Then
            MsgBox("error saving Transect Data")
        End If
    End Sub

    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Exit ends the application after a yes/no prompt. It does not call fSaveData first.
        If MsgBox("Are You Sure You Want to Exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Application.Exit()
        End If

    End Sub

    Private Sub MenuNewPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewPlot.Click
        If (MsgBox("This will Clear All Current Values - Please Confirm.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
            'clear the textboxes and the grid
            modTIMain.subClearTextBoxes(Me)
            grdTransect.Items.Clear()
            cmdRowEnter.Text = "+"
            cmdRowEnter.BackColor = Color.PowderBlue
            gEditRow = -1

        End If

    End Sub

    Private Sub mnuOpenParamFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenParamFile.Click
        Call fLoadParameterFile()

    End Sub

    Private Sub mnuSetDataPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetDataPath.Click
        Call fGetDataPath()

    End Sub

    Private Sub menuUtil_PlotSpecies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUtil_PlotSpecies.Click
        frmSpList.Show()

    End Sub

    Private Sub menuUtil_FuelProfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUtil_FuelProfiles.Click
        Call fAddFireProfiles()

    End Sub
    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_About.Click
        frmAbout.Show()
    End Sub

    Private Sub MenuTransInHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_TransInHelp.Click
        'This uses the On Line Help Index File to bring up help
        Dim sHelpPath As String
        Dim sMsg As String

        ' The help pages are looked up in a fixed TransIn10p folder under ApplicationData. This is
        ' independent of the data directory chosen on the Setup tab.
        sHelpPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        sHelpPath = sHelpPath & "\TransIn10p"
        sMsg = sHelpPath & "\TransIn_UG.htm"

        Try
            If System.IO.File.Exists(sMsg) Then
                ' The browser path is rooted at the current drive's \Windows folder. The page path
                ' is appended after the quoted executable.
                Dim sApplication As String = """\Windows\iexplore.exe"" " & sMsg
                Shell(sApplication, AppWinStyle.NormalFocus)
            Else
                MsgBox("Sorry, help file not found in: " & sHelpPath, , "TransIn Help")
            End If
        Catch
            MsgBox("Sorry, help file not found", , "TransIn Help")
        End Try
    End Sub
    Private Sub MenuFieldProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_FieldProc.Click
        'This uses Internet Explorer to bring up help
        Dim sHelpPath As String
        Dim sMsg As String

        sHelpPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        ' This uses the same lookup and launch steps as the TransIn Help item, with a different
        ' page name.
        sHelpPath = sHelpPath & "\TransIn10p"
        sMsg = sHelpPath & "\Field_Data_Collection_Procedures.htm"

        Try
            If System.IO.File.Exists(sMsg) Then
                Dim sApplication As String = """\Windows\iexplore.exe"" " & sMsg
                Shell(sApplication, AppWinStyle.NormalFocus)
            Else
                MsgBox("Sorry, help file not found in: " & sHelpPath, , "TransIn Help")
            End If
        Catch
            MsgBox("Sorry, help file not found", , "TransIn Help")
        End Try
    End Sub
    Private Sub cmdClearRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearRow.Click
        'Clear the data entry row
        txtEntrySP.Text = ""
        txtEntryDBH.Text = ""
        txtEntryCD.Text = ""
        txtEntryCP.Text = ""
    End Sub

    Private Sub cmdSettingsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettingsFile.Click
        ' The two settings handlers differ only in their trigger. A confirmation is shown only
        ' when fLoadSettingsFile returns True.
        If fLoadSettingsFile() Then
            MsgBox("Settings file loaded.", , "TransIn")
        End If
    End Sub

    Private Sub mnuOpenSettingsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenSettingsFile.Click
        If fLoadSettingsFile() Then
            MsgBox("Settings file loaded.", , "TransIn")
        End If
    End Sub

    Private Sub frmTransIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The designer sets KeyPreview, so this handler sees each key before the focused control
        ' does. None of its branches take any action.
        If e.KeyCode = Keys.Up Then
            'UP ARROW selected
        End If
        If e.KeyCode = Keys.Down Then
            'DOWN arrow selected
        End If
        If e.KeyCode = Keys.Left Then
            'Left arrow selected
        End If
        If e.KeyCode = Keys.Right Then
            'Right arrow selected
        End If
        If e.KeyCode = Keys.Return Then
            'Enter key selected
        End If
    End Sub
End Class
