Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions
Imports System.IO

''' <summary>
''' Holds the shared state for data entry: the loaded species and settings arrays, the
''' header-control list, and the routines that validate, load and save plots through the controls of
''' frmTransIn.
''' </summary>
Module modTIMain

    ' Main Code Module for TransIn
    Public Const gbDemoMode As Boolean = False

    'App Constants
    Public Const gsVersion As String = "10.1.0"

    'App/User Settings
    Public gsParamfile As String    'Full path with filename
    ''' <summary>
    ''' Set only when a settings file has been read through to the end; while it is empty,
    ''' fValHeaderCtrl skips header validation.
    ''' </summary>
    Public gsSettingsFile As String 'Full path with filename
    ''' <summary>
    ''' Used as the starting folder of the file dialogs and as the folder of saved plots;
    ''' fStartPlotEditing replaces it with the folder of the plot just opened.
    ''' </summary>
    Public gsDataDirectory As String 'Full Path where files are saved
    Public gsCurrentPlot As String  'Name of plot currently being edited
    ''' <summary>
    ''' Highest point number accepted so far; fValPoint raises it only when a larger point arrives,
    ''' so each point's reminder shows once as the transect moves forward.
    ''' </summary>
    Public gLastPoint As Integer    'This stores the last point entered
    Public gEditRow As Integer      'This stores the value of the edit row (for row operations)
    ''' <summary>
    ''' Matches any non-empty run of digits, '.' and '-', so a blank string never matches and
    ''' callers test for blank separately.
    ''' </summary>
    Public gsRegExNumPattern As String = "^[0-9.-]+$"   'Allow for +- decimal test for numbers

    'Parameters for app
    Public gsSettingsArray(4, 1) As String  'This an array (5 fields x N settings) of setting options (names/text/numbers/picklist)
    ''' <summary>
    ''' Indexed by point number; a :pointflag record for a point above the upper bound grows the
    ''' array to that point.
    ''' </summary>
    Public gsPointFlagArray(100) As String 'This is a reminder message for a specific point
    ''' <summary>
    ''' Column index is the numeric species code; row 0 is the scientific name, row 1 the
    ''' abbreviation, row 2 the model/category code read by the validators, row 3 the group name.
    ''' Codes missing from the file leave empty columns.
    ''' </summary>
    Public gsaSpecies(,) As String
    ''' <summary>
    ''' Upper-case abbreviation stored at the same index as its code, so Array.IndexOf on this array
    ''' returns the species code directly.
    ''' </summary>
    Public gsaSpeciesAlpha() As String
    ''' <summary>
    ''' Group names in file order, always followed by one spare slot that the next group line fills.
    ''' </summary>
    Public gsaSpeciesGroup() As String
    ''' <summary>
    ''' When False, the size, crown and height checks treat the category as blank and apply the
    ''' generic ranges.
    ''' </summary>
    Public gbSpeciesLoaded As Boolean       'Use for performance - indicates if list (and validation) should be used.
    ''' <summary>
    ''' One row per grid column (point, species, size, crown, layer, height) holding a name, minimum
    ''' and maximum as strings. fValidateTransect reads row i for entry box i, so the row order must
    ''' match the six entry boxes and the grid columns; these defaults hold until
    ''' subLoadTransectSettings overwrites them.
    ''' </summary>
    Friend gsaTransAttrib(,) As String = New String(,) { _
                                                         {"Point", "0", "100"}, _
                                                         {"Species", "0", "1000"}, _
                                                         {"DBH", "0", "300"}, _
                                                         {"CDFreq", "0", "100"}, _
                                                         {"Layer", "1", "55"}, _
                                                         {"Height", "1", "400"}}

    ''' <summary>
    ''' Refilled by subLoadControlArray before each header validation and each save, so both walk
    ''' the header controls in the same order.
    ''' </summary>
    Private colHeaderControls As New Collection     'Use to figure out which controls can be used to get data

    ''' <summary>
    ''' Shows a file picker, reads fixed-column species records into gsaSpecies, gsaSpeciesAlpha and
    ''' gsaSpeciesGroup, then rebuilds the species tree. It returns True only when
    ''' fLoadSpeciesViewer succeeds; gbSpeciesLoaded follows the same result, which switches the
    ''' validators between list lookups and plain numeric ranges.
    ''' </summary>
    Public Function fLoadParameterFile() As Boolean
        ' Routine to load a param file
        Dim iCodeNum As Integer
        Dim sCodeText As String
        Dim sScientificName As String
        Dim sSpeciesGroup As String
        Dim sAbbrev As String
        Dim sRec As String
        Dim bResult As Boolean = False

        Dim FD As OpenFileDialog = New OpenFileDialog()
        ' An empty data directory leaves the dialog at its own default folder.
        If gsDataDirectory <> "" Then FD.InitialDirectory = gsDataDirectory
        FD.Filter = "Data (*.dat)|*.dat|All (*.*)|*.*"
        FD.FilterIndex = 1
        ' From here, a run-time error in any statement, such as converting a non-numeric code,
        ' lets execution go on at the next statement instead of ending the load.
        On Error Resume Next

        If FD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If File.Exists(FD.FileName) Then
                gsParamfile = FD.FileName
                frmTransIn.txtParamFile.Text = gsParamfile

                'Get sequence of (code, sciname, commonname, abbrev)
                Using sr As StreamReader = New StreamReader(gsParamfile)
                    ' The first record is only a marker; it is not parsed as a species.
                    sRec = sr.ReadLine()
                    ' A first record that does not begin with "1111" lets the user cancel, which
                    ' returns False with the arrays unchanged.
                    If Left(sRec, 4) <> "1111" Then
                        If MsgBox("Invalid first record, This may not be a Parameter file. Click OK to Continue Loading ", MsgBoxStyle.OkCancel, "Parameter File Error") = MsgBoxResult.Cancel Then
                            sr.Close()
                            Return bResult
                        End If
                    End If
                    ' For species list - initialize group array
                    sSpeciesGroup = "Species"
                    ' Starts with a single empty slot, which the first group line fills.
                    ReDim gsaSpeciesGroup(0)

                    ' Pre-sizes room for codes 0 to 500; larger codes grow the arrays below.
                    ReDim gsaSpecies(3, 500)
                    ReDim gsaSpeciesAlpha(500)
                    Do While sr.EndOfStream <> True
                        sRec = sr.ReadLine
                        ' A line starting with "end" stops reading, so anything after it is
                        ' ignored.
                        If Left(sRec, 3) = "end" Then
                            Exit Do
                        End If
                        ' For a group line, the name in columns 6 to 20 goes into the current
                        ' spare slot and one new spare is added; after groups "A" and "B" the
                        ' array is {"A","B",""}.
                        If sRec.StartsWith("G") Then        'This denotes a group
                            sSpeciesGroup = Mid(sRec, 6, 15).Trim
                            gsaSpeciesGroup(gsaSpeciesGroup.Length - 1) = sSpeciesGroup
                            ReDim Preserve gsaSpeciesGroup(gsaSpeciesGroup.Length)
                        ElseIf IsNumeric(Left(sRec, 4)) Then           'Assume that this is a species
                            ' Fixed columns: characters 1-4 hold the code, 6-20 the scientific
                            ' name (kept untrimmed), 21-26 the abbreviation and 28-29 the model
                            ' code. A record whose first four characters are "0042" fills column
                            ' 42. A line without a numeric code, such as a blank one, is skipped.
                            iCodeNum = CShort(Left(sRec, 4))
                            sScientificName = Mid(sRec, 6, 15)
                            sAbbrev = Trim(Mid(sRec, 21, 6))
                            sCodeText = Trim(Mid(sRec, 28, 2))
                            ' Expand the array if needed
                            If iCodeNum > UBound(gsaSpeciesAlpha) Then
                                ReDim Preserve gsaSpecies(3, iCodeNum)
                                ReDim Preserve gsaSpeciesAlpha(iCodeNum)
                            End If
                            gsaSpecies(0, iCodeNum) = sScientificName
                            gsaSpecies(1, iCodeNum) = sAbbrev
                            gsaSpecies(2, iCodeNum) = sCodeText
                            ' A species belongs to the most recent group line above it, or to
                            ' "Species" if none came before.
                            gsaSpecies(3, iCodeNum) = sSpeciesGroup
                            ' Stored in upper case so fValSpecies can match typed abbreviations
                            ' without regard to case.
                            gsaSpeciesAlpha(iCodeNum) = sAbbrev.ToUpper
                        End If

                    Loop
                    ' Length 1 means no group lines were read; the slot is filled with "Species"
                    ' so the default group of every species has a matching tree node.
                    If gsaSpeciesGroup.Length <= 1 Then
                        gsaSpeciesGroup(0) = "Species"     ' Make sure that don't get a null list
                    End If
                    sr.Close()
                    ' Showing and then hiding the form creates its default instance and controls,
                    ' so trvSpecies exists before fLoadSpeciesViewer fills it.
                    If My.Forms.m_frmSpList Is Nothing Then
                        frmSpList.Visible = False
                        frmSpList.Show()
                        frmSpList.Hide()
                    End If
                    ' The tree build decides the result, and it also fails when the species array
                    ' never grew past one column.
                    If fLoadSpeciesViewer() = True Then
                        gbSpeciesLoaded = True
                        bResult = True
                        Return bResult
                    Else
                        gbSpeciesLoaded = False
                        bResult = False
                    End If
                End Using
            Else
                MsgBox("File Not Found, Species list not updated", MsgBoxStyle.OkOnly, "TransIn: Warning")
                Return bResult
            End If
        Else
            MsgBox("File Not Selected, Species list not updated", MsgBoxStyle.OkOnly, "TransIn: Warning")
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Reads a settings file of comma-separated records, each with a tag in field 0, and applies it
    ''' to the form: reminder messages per point, field rules in gsSettingsArray with picklists and
    ''' background colours, and label captions. Only when the whole file is read does it refresh
    ''' gsaTransAttrib and record the file path.
    ''' </summary>
    Public Function fLoadSettingsFile() As Boolean
        Dim sSettingsFile As String
        Dim sInpoint As String
        Dim iPointNum As Integer
        Dim sRec As String
        Dim sTAG As String

        Dim sFieldName As String
        Dim sControlType As String
        Dim sEditable As String
        Dim sMinValue As String
        Dim sMaxValue As String
        Dim sCaption As String
        Dim iColIdx As Integer

        Dim iLabelTag As Integer

        Dim bResult As Boolean = False

        Dim FD As OpenFileDialog = New OpenFileDialog()
        If gsDataDirectory <> "" Then FD.InitialDirectory = gsDataDirectory
        FD.Filter = "Data (*.dat)|*.dat|All (*.*)|*.*"
        FD.FilterIndex = 1

        ' From here, a run-time error in any statement lets execution continue at the next
        ' statement.
        On Error Resume Next

        If FD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If File.Exists(FD.FileName) Then
                sSettingsFile = FD.FileName
                Using sr As StreamReader = New StreamReader(sSettingsFile)
                    ' Read in records
                    sRec = sr.ReadLine()
                    ' A first line that does not begin with ":settings" lets the user cancel
                    ' before anything is applied.
                    If sRec.StartsWith(":settings") = False Then
                        If MsgBox("Invalid first record, This may not be a Settings file. Click OK to Continue Loading ", MsgBoxStyle.OkCancel, "Settings File Error") = MsgBoxResult.Cancel Then
                            sr.Close()
                            Return bResult
                        End If
                    End If

                    ' Begin loading settings file
                    Do While sr.EndOfStream <> True
                        sRec = sr.ReadLine()
                        ' Tags are lower-cased, so ":Field" and ":FIELD" are handled like
                        ' ":field".
                        sTAG = fParseString(sRec, 0)
                        Select Case sTAG.ToLower
                            ' Format ":pointflag,<point>,<message>"; ":pointflag,25,<text>" stores
                            ' the text for point 25, which fPointMessage shows when point 25 is
                            ' first entered.
                            Case ":pointflag"   'denotes this is a point pop up flag
                                sInpoint = fParseString(sRec, 1)
                                sCaption = fParseString(sRec, 2)
                                If IsNumeric(sInpoint) Then
                                    ' Int truncates a decimal point number, so "12.7" becomes 12.
                                    iPointNum = CInt(Int(sInpoint))
                                    ' Point numbers above the current upper bound grow the array;
                                    ' 150 makes 150 the new upper bound.
                                    If iPointNum <= UBound(gsPointFlagArray) Then
                                        gsPointFlagArray(iPointNum) = sCaption
                                    Else
                                        ReDim Preserve gsPointFlagArray(iPointNum)
                                        gsPointFlagArray(iPointNum) = sCaption
                                    End If
                                End If

                            ' Format ":field,<control
                            ' name>,<type>,<editable>,<min>,<max>[,<picklist item>...]"; each
                            ' record becomes the next column of gsSettingsArray.
                            Case ":field"
                                sFieldName = fParseString(sRec, 1)
                                sControlType = fParseString(sRec, 2)
                                sEditable = fParseString(sRec, 3)
                                sMinValue = fParseString(sRec, 4)
                                sMaxValue = fParseString(sRec, 5)
                                ' Now expand array
                                ReDim Preserve gsSettingsArray(4, iColIdx)
                                gsSettingsArray(0, iColIdx) = sFieldName
                                gsSettingsArray(1, iColIdx) = sControlType
                                gsSettingsArray(2, iColIdx) = sEditable
                                gsSettingsArray(3, iColIdx) = sMinValue
                                gsSettingsArray(4, iColIdx) = sMaxValue
                                iColIdx += 1

                                ' The control is found by name anywhere on frmTransIn, including
                                ' inside tab pages and group boxes.
                                Dim tControl As Control = fGetControl(frmTransIn, sFieldName)
                                If tControl IsNot Nothing Then
                                    ' Wheat marks the fields that fValHeaderCtrl will not allow to
                                    ' be left blank.
                                    If sEditable.ToUpper = "FALSE" Then
                                        tControl.BackColor = Color.Wheat
                                    End If
                                    ' For picklists, fields from index 6 onward become the combo
                                    ' items until the first empty field, so
                                    ' ":field,cboX,picklist,TRUE,0,0,A,B" gives items A and B, and
                                    ' an empty field in the middle ends the list there.
                                    If sControlType.Trim = "picklist" Then
                                        ' Get list of values for picklist
                                        If TypeOf (tControl) Is ComboBox Then
                                            Dim tComboBox As ComboBox = CType(tControl, ComboBox)
                                            tComboBox.Items.Clear()
                                            Dim iItemNum As Integer = 6
                                            Dim sItem As String = fParseString(sRec, iItemNum)
                                            Do While sItem <> ""
                                                tComboBox.Items.Add(sItem)
                                                iItemNum = iItemNum + 1
                                                sItem = fParseString(sRec, iItemNum)
                                            Loop
                                        End If
                                    End If
                                End If

                            ' Format ":label,<label name>,<caption>"; the caption is cut to the
                            ' length stored in the label's Tag.
                            Case ":label"
                                sFieldName = fParseString(sRec, 1)
                                Dim ctrl As Control
                                ctrl = fGetControl(frmTransIn, sFieldName)
                                If ctrl IsNot Nothing Then
                                    If TypeOf ctrl Is Label Then
                                        Dim lbl As Label
                                        lbl = CType(ctrl, Label)
                                        If lbl.Tag IsNot Nothing Then
                                            ' The Tag has to hold an integer string; a label
                                            ' without a Tag is cut to 10 characters.
                                            iLabelTag = CInt(lbl.Tag.ToString)
                                        Else
                                            iLabelTag = 10
                                        End If
                                        sCaption = fParseString(sRec, 2)
                                        lbl.Text = Left(sCaption, iLabelTag)
                                    End If
                                End If

                            ' Comment records and blank lines are skipped; blank lines reach this
                            ' case because fParseString returns "" for them.
                            Case ":comment"
                            Case ""
                            Case Else
                                ' Cancelling an unknown record returns False without recording the
                                ' file, although the records already read stay applied to the
                                ' form.
                                If MsgBox("Unidentfied Record in Settings File, Continue?: " & sRec, MsgBoxStyle.OkCancel, "TransIn Warning") = MsgBoxResult.Cancel Then
                                    bResult = False
                                    sr.Close()
                                    Return bResult
                                End If
                        End Select
                        If sr.EndOfStream = True Then
                            Exit Do
                        End If
                    Loop
                    sr.Close()
                    'call routine to load up settings array needed for val routines
                    subLoadTransectSettings()
                    bResult = True
                    ' Recording the path here is what turns header validation on in
                    ' fValHeaderCtrl.
                    gsSettingsFile = sSettingsFile
                    frmTransIn.txtSettingsFile.Text = gsSettingsFile
                End Using
            Else
                MsgBox("File Not Found, Settings not updated", MsgBoxStyle.OkOnly, "TransIn: Warning")
                bResult = False
                Return bResult
            End If
        Else
            MsgBox("File Not Selected, Settings not updated", MsgBoxStyle.OkOnly, "TransIn: Warning")
            bResult = False
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Copies the min and max of the six transect entry boxes from gsSettingsArray into
    ''' gsaTransAttrib rows 0-5 and puts the control names in column 0. A box with no :field record
    ''' keeps its earlier range, so height stays 1-400 if the settings never mention txtEntryHght.
    ''' </summary>
    Private Sub subLoadTransectSettings()
        ' Routine to load general transect settings into variable
        'transLoadSettings(columnname) = [iColumn#, MinVal, MaxVal]

        gsaTransAttrib(0, 0) = frmTransIn.txtEntryPNT.Name
        Dim iSettingInd As Integer = fGetSettingIndex(frmTransIn.txtEntryPNT.Name)
        If iSettingInd >= 0 Then
            gsaTransAttrib(0, 1) = gsSettingsArray(3, iSettingInd)
            gsaTransAttrib(0, 2) = gsSettingsArray(4, iSettingInd)
        End If
        gsaTransAttrib(1, 0) = Trim(frmTransIn.txtEntrySP.Name)
        iSettingInd = fGetSettingIndex(frmTransIn.txtEntrySP.Name)
        If iSettingInd >= 0 Then
            gsaTransAttrib(1, 1) = gsSettingsArray(3, iSettingInd)
            gsaTransAttrib(1, 2) = gsSettingsArray(4, iSettingInd)
        End If
        gsaTransAttrib(2, 0) = Trim(frmTransIn.txtEntryDBH.Name)
        iSettingInd = fGetSettingIndex(frmTransIn.txtEntryDBH.Name)
        If iSettingInd >= 0 Then
            gsaTransAttrib(2, 1) = gsSettingsArray(3, iSettingInd)
            gsaTransAttrib(2, 2) = gsSettingsArray(4, iSettingInd)
        End If
        gsaTransAttrib(3, 0) = Trim(frmTransIn.txtEntryCD.Name)
        iSettingInd = fGetSettingIndex(frmTransIn.txtEntryCD.Name)
        If iSettingInd >= 0 Then
            gsaTransAttrib(3, 1) = gsSettingsArray(3, iSettingInd)
            gsaTransAttrib(3, 2) = gsSettingsArray(4, iSettingInd)
        End If
        gsaTransAttrib(4, 0) = Trim(frmTransIn.txtEntryCP.Name)
        iSettingInd = fGetSettingIndex(frmTransIn.txtEntryCP.Name)
        If iSettingInd >= 0 Then
            gsaTransAttrib(4, 1) = gsSettingsArray(3, iSettingInd)
            gsaTransAttrib(4, 2) = gsSettingsArray(4, iSettingInd)
        End If
        gsaTransAttrib(5, 0) = Trim(frmTransIn.txtEntryHght.Name)
        iSettingInd = fGetSettingIndex(frmTransIn.txtEntryHght.Name)
        If iSettingInd >= 0 Then
            gsaTransAttrib(5, 1) = gsSettingsArray(3, iSettingInd)
            gsaTransAttrib(5, 2) = gsSettingsArray(4, iSettingInd)
        End If

    End Sub

    ''' <summary>
    ''' Appends five fuel-profile rows that share the next point number: FWD with sizes 1, 10 and
    ''' 100 on layer 6, then CWD on layer 7 and PRO on layer 8 with blank sizes. These layers lie
    ''' inside the ranges fValCrownPosition accepts for those abbreviations (FWD 5-6, CWD 5 or 7,
    ''' PRO 5 or 8). It returns True only if the user answers Yes.
    ''' </summary>
    Public Function fAddFireProfiles() As Boolean

        Dim newItem As ListViewItem
        fAddFireProfiles = False

        Dim itmColl As ListView.ListViewItemCollection = frmTransIn.grdTransect.Items
        Dim sNewPoint As String
        If itmColl.Count > 0 Then
            newItem = itmColl(itmColl.Count - 1)
            sNewPoint = newItem.SubItems(0).Text
            ' The next point is one more than the point of the last grid row: a last point of "12"
            ' gives "13", and a blank one gives "1". Str puts a leading space before positive
            ' numbers, which Trim removes.
            sNewPoint = Trim(Str(Val(sNewPoint) + 1))
        Else
            ' An empty grid starts the profile at point 1.
            sNewPoint = "1"
        End If

        If MsgBox("Do you want to add Fuel Profile Records?", MsgBoxStyle.YesNo, "TransIn") = MsgBoxResult.Yes Then
            'Add header item
            newItem = New ListViewItem(sNewPoint)
            newItem.SubItems.Add("FWD")
            newItem.SubItems.Add("1")
            newItem.SubItems.Add("0")
            newItem.SubItems.Add("6")
            newItem.SubItems.Add("")
            frmTransIn.grdTransect.Items.Add(newItem)
            'Add FWD 10
            newItem = New ListViewItem(sNewPoint)
            newItem.SubItems.Add("FWD")
            newItem.SubItems.Add("10")
            newItem.SubItems.Add("0")
            newItem.SubItems.Add("6")
            newItem.SubItems.Add("")
            frmTransIn.grdTransect.Items.Add(newItem)
            'Add FWD 100
            newItem = New ListViewItem(sNewPoint)
            newItem.SubItems.Add("FWD")     'Switched catagory to group 9/30/2013
            newItem.SubItems.Add("100")
            newItem.SubItems.Add("0")
            newItem.SubItems.Add("6")
            newItem.SubItems.Add("")
            frmTransIn.grdTransect.Items.Add(newItem)
            'Add CWD flow
            newItem = New ListViewItem(sNewPoint)
            newItem.SubItems.Add("CWD")
            newItem.SubItems.Add("")
            newItem.SubItems.Add("0")
            newItem.SubItems.Add("7")
            newItem.SubItems.Add("")
            frmTransIn.grdTransect.Items.Add(newItem)
            'Add PRO
            newItem = New ListViewItem(sNewPoint)
            newItem.SubItems.Add("PRO")
            newItem.SubItems.Add("")
            newItem.SubItems.Add("0")
            newItem.SubItems.Add("8")
            newItem.SubItems.Add("")
            frmTransIn.grdTransect.Items.Add(newItem)
            fAddFireProfiles = True
        End If
    End Function

    ''' <summary>
    ''' Checks the six entry boxes in grid order and stops at the first failure, so later fields are
    ''' neither checked nor reported. The species index found in step 1 decides the category rules
    ''' of the size, crown and height steps. When the validation checkbox is clear, every entry
    ''' passes unchecked.
    ''' </summary>
    Public Function fValidateTransect() As Boolean
        ' Main calling routine to validate TransIn grid values
        Dim bRetVal As Boolean
        Dim iSpIdx As Integer
        Dim i As Integer
        Dim values(5) As String     'count from zero

        Dim iMinVal, iMaxVal As Integer

        If frmTransIn.chkValidation.Checked = True Then
            fValidateTransect = False
            values(0) = Trim(frmTransIn.txtEntryPNT.Text)
            values(1) = Trim(frmTransIn.txtEntrySP.Text)
            values(2) = Trim(frmTransIn.txtEntryDBH.Text)
            values(3) = Trim(frmTransIn.txtEntryCD.Text)
            values(4) = Trim(frmTransIn.txtEntryCP.Text)
            values(5) = Trim(frmTransIn.txtEntryHght.Text)
            ' Loop through transect values - get min/max values
            For i = 0 To values.GetUpperBound(0)
                ' The min and max come from gsaTransAttrib row i, which holds either the defaults
                ' or the values copied by subLoadTransectSettings.
                iMinVal = CInt(gsaTransAttrib(i, 1))
                iMaxVal = CInt(gsaTransAttrib(i, 2))
                Select Case i      'Use bounds error to trap when new field added.
                    Case 0  'Fldname "Point" 1
                        bRetVal = fValPoint(values(i), iMinVal, iMaxVal)
                    Case 1  'Fldname "Spec" 2
                        ' Only -1 fails; -9 (accepted but not looked up) passes, and because it is
                        ' negative the later steps use the generic rules for an unknown category.
                        iSpIdx = fValSpecies(values(i), iMinVal, iMaxVal)
                        If iSpIdx <> -1 Then
                            bRetVal = True
                        Else
                            bRetVal = False
                        End If
                    Case 2  'Fldname "DBH" 3
                        bRetVal = fValDBH(values(i), iSpIdx, iMinVal, iMaxVal)
                    Case 3  'Fldname "CDFreq" 4
                        bRetVal = fValCrownDiameter(values(i), iSpIdx, iMinVal, iMaxVal)
                    Case 4  'Fldname "CP" 5
                        ' The layer check takes no range from gsaTransAttrib; fValCrownPosition
                        ' uses its own 0-55 range.
                        bRetVal = fValCrownPosition(values(i), iSpIdx)
                    Case 5  'Fldname "HT" 6
                        bRetVal = fValHeight(values(i), iSpIdx, iMinVal, iMaxVal)
                End Select
                ' A failure ends the loop at once, so the user sees only the first bad field.
                If bRetVal = False Then
                    fValidateTransect = False
                    Exit Function
                Else
                    fValidateTransect = True
                End If
            Next
        Else
            fValidateTransect = True
        End If

    End Function

    ''' <summary>
    ''' Passes when the point matches the number pattern and lies in range, with the user able to
    ''' accept an out-of-range value. A non-empty point-count combo replaces the maximum from
    ''' settings, so "50" there caps points at 50. A point larger than any earlier one shows its
    ''' reminder (if reminders are on) and becomes the new gLastPoint.
    ''' </summary>
    Public Function fValPoint(ByVal sPointNum As String, ByVal iMinPoint As Integer, ByVal iMaxPoint As Integer) As Boolean
        ' Routine to ensure that transect values are valid

        Dim RegexObj As New Regex(gsRegExNumPattern)
        fValPoint = False
        Dim iInpoint As Integer

        If RegexObj.IsMatch(sPointNum) = True AndAlso IsNumeric(sPointNum) Then
            iInpoint = CInt(sPointNum)
            ' The point-count combo overrides the maximum only when it holds text, and that text
            ' has to be a whole number.
            If frmTransIn.cboTransectPoints.Text <> "" Then
                iMaxPoint = CInt(frmTransIn.cboTransectPoints.Text)
            End If
            If fValidateNum(sPointNum, "Point", CShort(iMinPoint), iMaxPoint) Then
                fValPoint = True
                'Do sequence check
                If CDbl(sPointNum) > gLastPoint Then
                    'Only true if increasing
                    'Get point Warning message - if set - then show
                    If frmTransIn.chkReminders.Checked = True Then
                        fPointMessage(sPointNum)
                    End If
                    gLastPoint = CInt(sPointNum)
                End If
            Else
                fValPoint = False
            End If
        Else
            fValPoint = False
            MsgBox("Non-Numeric Point Number: " & sPointNum, MsgBoxStyle.OkOnly, "TransIn Error")
        End If

    End Function

    ''' <summary>
    ''' Shows the reminder saved for a point by a :pointflag record; points above the array bound or
    ''' without a message are skipped silently. The point text has to be a whole number for CInt.
    ''' </summary>
    Public Function fPointMessage(ByVal sInpoint As String) As Boolean
        ' Routine to show pop message if set
        Dim iInpoint As Integer
        fPointMessage = False

        iInpoint = CInt(sInpoint)
        If iInpoint <= UBound(gsPointFlagArray) Then
            If gsPointFlagArray(iInpoint) IsNot Nothing Then
                If gsPointFlagArray(iInpoint).Trim <> "" Then
                    MsgBox(gsPointFlagArray(iInpoint), MsgBoxStyle.OkOnly, "Point:" & sInpoint & " Reminder")
                End If
            End If
        End If
        fPointMessage = True

    End Function


    ''' <summary>
    ''' Numeric input with the list loaded passes only when that code's column has an abbreviation,
    ''' so "42" needs gsaSpecies(1, 42). Letter input with the list loaded is matched against the
    ''' upper-case abbreviations, so "pipo" finds the index of "PIPO"; an unmatched code the user
    ''' accepts returns -9. With no list, numbers get a range check and any non-number returns -9.
    ''' </summary>
    Public Function fValSpecies(ByVal sInputValue As String, ByVal iMinSpecies As Integer, ByVal iMaxSpecies As Integer) As Integer
        ' Routine to ensure that transect values are valid
        ' Returns:
        ' 1) Species code if code exists in list
        ' 2) -1 if code is not exist in list (corresponds to blank - invalid)
        ' 3) -9 species not validated, list not loaded
        fValSpecies = -1

        Dim iSpcode As Integer
        Dim RegexObj As New Regex(gsRegExNumPattern)

        If RegexObj.IsMatch(sInputValue) = True AndAlso IsNumeric(sInputValue) Then
            ' Check that number is in correct range
            iSpcode = CInt(sInputValue)
            If gbSpeciesLoaded = True Then
                ' The bound tests come before the array read, and OrElse stops at the first True,
                ' so a code above the array's upper bound is rejected without indexing past the
                ' end.
                If iSpcode < 0 OrElse iSpcode > UBound(gsaSpecies, 2) OrElse gsaSpecies(1, iSpcode) = "" Then
                    'Put code in edit box
                    MsgBox("Species Code # Not In List: " & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
                Else
                    fValSpecies = iSpcode
                End If
            Else
                ' With no list loaded, numeric codes get only the range check, and fValidateNum
                ' lets the user accept an out-of-range code.
                If fValidateNum(sInputValue, "Species", CShort(iMinSpecies), iMaxSpecies) = True Then
                    fValSpecies = iSpcode
                Else
                    MsgBox("Species Code # Not In Range: " & iMinSpecies & "-" & iMaxSpecies, MsgBoxStyle.OkOnly, "TransIn Error")
                End If
            End If
        Else        'Msgbox to indicate non number or if letter not in list
            If gbSpeciesLoaded = True Then
                ' IndexOf returns the array position, which is also the species code because
                ' gsaSpeciesAlpha shares its index with gsaSpecies.
                iSpcode = Array.IndexOf(gsaSpeciesAlpha, sInputValue.ToUpper)
                If iSpcode = -1 Then
                    If MsgBox("Species Code Not In List. Do you want to accept this code?> " & sInputValue, MsgBoxStyle.YesNo, "TransIn Error") = MsgBoxResult.Yes Then
                        fValSpecies = -9    'This will keep edit form open
                    Else
                        fValSpecies = -1
                    End If
                Else
                    fValSpecies = iSpcode
                End If
            Else        'Return code so that does not cause exit when list not loaded
                fValSpecies = -9
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks the size (DBH) field against rules chosen by the species model code in gsaSpecies row
    ''' 2. Models C and H need a value in range, and blank fails. Model B with abbreviation FWD
    ''' takes only 1, 10 or 100, other B codes take any value, and every other model allows blank or
    ''' a value in range. A value that does not match the number pattern fails at once, but a blank
    ''' value still goes on to the model rules.
    ''' </summary>
    Public Function fValDBH(ByVal sInputValue As String, ByVal iSpeciesIdx As Integer, _
                                ByVal iMinDBH As Integer, ByVal iMaxDBH As Integer) As Boolean
        Dim sModel As String
        Dim sSpCode As String

        ' Routine to ensure that transect values are valid
        fValDBH = False

        Dim RegexObj As New Regex(gsRegExNumPattern)

        If (RegexObj.IsMatch(sInputValue)) Or (sInputValue = "") Then
            ' Check that number is in correct range
            If gbSpeciesLoaded And iSpeciesIdx >= 0 Then
                sModel = Trim(gsaSpecies(2, iSpeciesIdx))  'indicates model - C,H,B or X,V,
                sSpCode = Trim(gsaSpecies(1, iSpeciesIdx))
            Else
                sModel = ""  'indicates model - C,H,B or X,V,
                sSpCode = ""
            End If
            Select Case sModel
                Case "C", "H"   'Canopy or Tree
                    If fValidateNum(sInputValue, "DBH", CShort(iMinDBH), iMaxDBH) Then
                        fValDBH = True
                    Else
                        fValDBH = False
                        MsgBox("DBH Value Blank or Not in Range: " & iMinDBH & "-" & iMaxDBH, MsgBoxStyle.OkOnly, "TransIn Error")
                    End If
                Case "B" 'Barren
                    ' Check if the Code For Barren is FWD, if so, This allows designation of FWD as California or Pacific Northwest
                    If Trim(sSpCode) = "FWD" Then
                        ' A species with model "B" and abbreviation "FWD" passes with "10" and
                        ' fails with "25" or blank; these are the same three sizes fAddFireProfiles writes.
                        If Val(sInputValue) = 100 Or Val(sInputValue) = 10 Or Val(sInputValue) = 1 Then
                            fValDBH = True
                        Else
                            fValDBH = False
                            MsgBox("Invalid DBH/Size for FWD:" & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
                        End If
                    Else
                        fValDBH = True
                    End If
                Case Else   ' Brush or Other all have a size
                    ' The last argument allows a blank value for models other than C, H and B.
                    If fValidateNum(sInputValue, "DBH", CShort(iMinDBH), iMaxDBH, True) Then
                        fValDBH = True
                    Else
                        fValDBH = False
                        MsgBox("DBH Value Not in Range: " & iMinDBH & "-" & iMaxDBH, MsgBoxStyle.OkOnly, "TransIn Error")
                    End If
            End Select
        Else        'Msgbox to indicate non number
            MsgBox("Invalid Text in DBH Field: " & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
            fValDBH = False
        End If
    End Function


    ''' <summary>
    ''' Checks crown diameter/frequency: models C and H need a value inside the range, every other
    ''' model allows blank. A value outside the number pattern fails with its own message.
    ''' </summary>
    Public Function fValCrownDiameter(ByRef sInputValue As String, ByRef iSpeciesIdx As Integer, _
                                           ByVal iMinCD As Integer, ByVal iMaxCD As Integer) As Boolean
        ' Routine to ensure that transect values are valid
        fValCrownDiameter = False
        Dim sModel As String    'indicates model - C,H,B or X,V

        Dim RegexObj As New Regex(gsRegExNumPattern)
        If RegexObj.IsMatch(sInputValue) = True Or sInputValue = "" Then      'Allow blank CD Value
            ' Check if in range
            If gbSpeciesLoaded = True And iSpeciesIdx >= 0 Then
                sModel = Trim(gsaSpecies(2, iSpeciesIdx))  'indicates model - C,H,B or X,V,
            Else
                sModel = ""  'indicates model - C,H,B or X,V,
            End If
            Select Case sModel
                Case "C", "H"   'Tree
                    If fValidateNum(sInputValue, "CrownDia", CShort(iMinCD), iMaxCD) Then
                        fValCrownDiameter = True
                    Else
                        fValCrownDiameter = False
                        MsgBox("Crown Diameter Blank or Out of Range: " & iMinCD & "-" & iMaxCD, MsgBoxStyle.OkOnly, "TransIn Error")
                    End If
                Case Else   ' Other categories
                    If fValidateNum(sInputValue, "CrownDia", CShort(iMinCD), iMaxCD, True) Then
                        fValCrownDiameter = True
                    Else
                        fValCrownDiameter = False
                        MsgBox("Crown Diameter Out of Range: " & iMinCD & "-" & iMaxCD, MsgBoxStyle.OkOnly, "TransIn Error")
                    End If
            End Select
        Else        'Msgbox to indicate non number
            MsgBox("Non-number Crown Diameter/Freq: " & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
            fValCrownDiameter = False
        End If
    End Function

    ''' <summary>
    ''' Checks the layer (crown position) code by the species category in gsaSpecies row 2, using
    ''' the absolute value, so "-23" is checked as 23. A value of 9 passes for every category. Trees
    ''' take 1-3, or a two-digit code whose first digit is the position 1-3 and whose second is the
    ''' decay class 2-5. Shrub and herb codes take 3 or 4, urban codes take 5, and barren codes
    ''' depend on the abbreviation.
    ''' </summary>
    Public Function fValCrownPosition(ByRef sInputValue As String, ByRef iSpeciesIdx As Integer) As Boolean
        ' Routine to ensure that transect values are valid
        Dim iSC As Integer              'Secondary decay cascade
        Dim iMinCP As Integer = 0       'Default value
        Dim iMaxCP As Integer = 55      'Two digits - first and second code
        Dim iCP As Integer              'Crown position (layer) code
        Dim sCat As String              'Species category
        Dim sSpCode As String

        fValCrownPosition = False

        Dim RegexObj As New Regex(gsRegExNumPattern)
        If RegexObj.IsMatch(sInputValue) = True AndAlso IsNumeric(sInputValue) Then
            ' Blank input, and text such as "-" that only looks like a number, has already failed
            ' here, so the CInt always receives a number.
            iCP = Math.Abs(CInt(sInputValue))
            If gbSpeciesLoaded = True And iSpeciesIdx >= 0 Then
                sCat = Trim(gsaSpecies(2, iSpeciesIdx))
                sSpCode = Trim(gsaSpecies(1, iSpeciesIdx))
            Else
                sCat = ""
                sSpCode = ""
            End If

            'Check if in range
            If iCP <> 9 Then    'Plot is not null
                Select Case sCat
                    Case "C", "H"   'Tree or Canopy
                        'Changed 10-06-99 for check on decay class
                        If iCP < 10 Then        'Lead code numbers are 1-3
                            If iCP >= 1 And iCP <= 3 Then
                                fValCrownPosition = True
                            ElseIf iCP = 0 Then
                                MsgBox("Entering Trace Element CP = 0 ", MsgBoxStyle.OkOnly, "TransIn Notice")
                                fValCrownPosition = True
                                ' The jump skips straight to the end of the function; the result
                                ' is already True, so it ends the same way as falling through.
                                GoTo exit1
                            Else
                                MsgBox("Valid CP for Trees: 1-3:" & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                                fValCrownPosition = False
                            End If
                        ElseIf iCP <= 35 Then    'Lead codes for trees with decay class are 10-35
                            ' Str puts a leading space before the number, so Right takes the last
                            ' digit and Left of the trimmed text takes the first.
                            iSC = CInt(Right(Str(iCP), 1))
                            iCP = CInt(Left(Trim(Str(iCP)), 1))
                            If iCP >= 1 And iCP <= 3 And (iSC >= 2 And iSC <= 5) Then
                                fValCrownPosition = True
                            Else
                                MsgBox("Valid CP for Trees are: 1-3 with Decay Class 2-5" & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                                fValCrownPosition = False
                            End If
                        Else
                            MsgBox("Valid CP for Trees are: 1-3 with Decay Class 2-5" & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                            fValCrownPosition = False
                        End If      'End of tree code checks
                    Case "S", "G", "F", "A"    'Shrub or herbaceous
                        ' Shrub and herbaceous categories S, G, F and A accept layer 3 or 4 only,
                        ' plus 0 as a trace entry.
                        If iCP >= 3 And iCP <= 4 Then
                            'CrownPos valid for herbaceous
                            fValCrownPosition = True
                        ElseIf iCP = 0 Then
                            MsgBox("Entering Trace Element CP = 0 ", MsgBoxStyle.OkOnly, "TransIn Notice")
                            fValCrownPosition = True
                            GoTo exit1
                        Else     'Invalid value
                            MsgBox("Valid CP Range for Shrub and Herbaceous:[3,4] " & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                            fValCrownPosition = False
                        End If  'End of CP code check for shrub/herb
                    ' Barren rules depend on the abbreviation in gsaSpecies row 1: FWD takes 5 or
                    ' 6, CWD takes 5, 7 or 51-55, LIT and PRO take 5 or 8, and any other barren
                    ' code takes 5 or 0.
                    Case "B"    'Used to be X or T, AB
                        Select Case Trim(sSpCode)
                            Case "FWD"
                                If iCP >= 5 And iCP <= 6 Then
                                    'Additional checks required for trees and downwood
                                    fValCrownPosition = True
                                Else
                                    MsgBox("Valid CP Range for FWD:[5,6] " & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                                    fValCrownPosition = False
                                End If
                            Case "CWD"
                                If iCP = 5 Or iCP = 7 Or (iCP >= 51 And iCP <= 55) Then
                                    'Additional checks required for trees and downwood
                                    fValCrownPosition = True
                                Else
                                    MsgBox("Valid CP Values for CWD:[5,7] " & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                                    fValCrownPosition = False
                                End If
                            ' Both "Pro" and "PRO" are listed because the abbreviation is compared
                            ' case-sensitively here.
                            Case "LIT", "Pro", "PRO"
                                If iCP = 5 Or iCP = 8 Then
                                    'Additional checks required for trees and downwood
                                    fValCrownPosition = True
                                Else
                                    MsgBox("Valid CP Values for LIT:[5,8] " & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                                    fValCrownPosition = False
                                End If
                            Case Else   'Barren
                                If iCP = 5 Or iCP = 0 Then
                                    'Additional checks required for trees and downwood
                                    fValCrownPosition = True
                                Else
                                    MsgBox("Valid CP for Barren:[5] " & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                                    fValCrownPosition = False
                                End If
                        End Select
                    Case "U"
                        If iCP = 5 Then
                            fValCrownPosition = True
                        ElseIf iCP = 0 Then
                            MsgBox("Entering Trace Element CP = 0 ", MsgBoxStyle.OkOnly, "TransIn Notice")
                            fValCrownPosition = True
                            GoTo exit1
                        Else
                            MsgBox("Valid CP Values for Urban Codes:[5] " & iCP, MsgBoxStyle.OkOnly, "TransIn Error")
                            fValCrownPosition = False
                        End If
                    Case Else
                        ' An unknown category, including a negative species index, falls back to
                        ' the fixed 0-55 range with blank allowed.
                        If fValidateNum(sInputValue, "Layer", CShort(iMinCP), iMaxCP, True) Then
                            fValCrownPosition = True
                        Else
                            fValCrownPosition = False
                            MsgBox("Layer Out of Range: " & iMinCP & "-" & iMaxCP, MsgBoxStyle.OkOnly, "TransIn Error")
                        End If
                End Select
                'Check for null Plots
            Else  'this is a null plot - 9 entry
                ' 9 is accepted for every category without further checks.
                fValCrownPosition = True
            End If
        Else        'Msgbox to indicate non number
            MsgBox("Blank or Non-Numeric Crown Position Value" & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
            fValCrownPosition = False
        End If
exit1:
    End Function

    ''' <summary>
    ''' Checks height: models C and H need a value inside the range, every other model allows blank.
    ''' A value outside the number pattern fails with its own message.
    ''' </summary>
    Public Function fValHeight(ByRef sInputValue As String, ByRef iSpeciesIdx As Integer, _
                                   ByVal iMinHT As Integer, ByVal iMaxHT As Integer) As Boolean
        ' Routine to ensure that transect values are valid
        fValHeight = False

        Dim sCat As String      'What category is this species (tree, shrub, herb)
        Dim RegexObj As New Regex(gsRegExNumPattern)
        If RegexObj.IsMatch(sInputValue) = True Or sInputValue = "" Then      'Allow blank Value
            ' Check if in range
            If gbSpeciesLoaded = True And iSpeciesIdx >= 0 Then
                sCat = Trim(gsaSpecies(2, iSpeciesIdx))
            Else
                sCat = ""
            End If
            Select Case sCat
                Case "C", "H"  'Tree
                    If fValidateNum(sInputValue, "Height", CShort(iMinHT), iMaxHT) Then
                        fValHeight = True
                    Else
                        fValHeight = False
                        MsgBox("Height is Blank or Out of Range: " & iMinHT & "-" & iMaxHT, MsgBoxStyle.OkOnly, "TransIn Error")
                    End If
                Case Else   ' Other categories
                    If fValidateNum(sInputValue, "Height", CShort(iMinHT), iMaxHT, True) Then
                        fValHeight = True
                    Else
                        fValHeight = False
                        MsgBox("Height Out of Range: " & iMinHT & "-" & iMaxHT, MsgBoxStyle.OkOnly, "TransIn Error")
                    End If
            End Select
        Else        'Msgbox to indicate non number
            MsgBox("Non-number Height: " & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
            fValHeight = False
        End If
    End Function

    ''' <summary>
    ''' Rejects text that contains a comma. fSaveCSVData writes each header as "name,value" and
    ''' fParseString reads back only field 1, so a saved value of "North, upper" would reload as
    ''' "North".
    ''' </summary>
    Public Function fCheckComma(ByRef sInputValue As String) As Boolean
        ' Routine to check if comma is used in text field - doesn't test numbers.
        ' Inputs: String - sInputValue: String variable to check
        ' Outputs: Boolean - returns True if succesful, false if not
        If InStr(sInputValue, ",", CompareMethod.Text) = 0 Then
            fCheckComma = True              'Success
        Else        'Msgbox to indicate comma in text field is not allowed.
            MsgBox("Comma in text field is not allowed: " & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
            fCheckComma = False         'Fails if comma in field
        End If

    End Function

    ''' <summary>
    ''' Passes a number-pattern value whose absolute Val lies between the minimum and maximum
    ''' inclusive. Out-of-range values ask the user, and Yes accepts them, so with a range of 1-400
    ''' the value "450" passes only if confirmed. Blank passes only when bBlankOK is True; any other
    ''' non-matching text fails with a message.
    ''' </summary>
    Public Function fValidateNum(ByRef sInputValue As String, ByRef sValueName As String, _
                                           ByVal iMinValue As Short, ByVal iMaxValue As Integer, _
                                           Optional ByRef bBlankOK As Boolean = False) As Boolean
        ' Routine to check if value is in fact numeric and within the range specified
        ' Inputs: String - sInputValue: String variable to check
        '         String - sValueName: string that holds name of variable
        '         short    iMinValue: integer containing min value
        '         integer  iMaxValue: integer containing max value
        ' Outputs: Boolean - returns True if succesful, false if not

        Dim dblValue As Double
        fValidateNum = False

        Dim RegexObj As New Regex(gsRegExNumPattern)

        If RegexObj.IsMatch(sInputValue) = True Then
            ' Check if in range or not
            dblValue = Math.Abs(Val(sInputValue))
            ' Both ends of the range are inclusive: with 0-100, both 0 and 100 pass without a
            ' prompt.
            If dblValue > iMaxValue Or dblValue < iMinValue Then
                If MsgBox(sValueName & " Error (" & iMinValue & "-" & iMaxValue & ") " & sInputValue & vbCrLf & "Do you want to Accept this Value?", MsgBoxStyle.YesNo, "TransIn Error") = MsgBoxResult.No Then
                    ' If user selects no then msgbox and do nothing
                    fValidateNum = False
                Else    'user selects yes then continue processing
                    fValidateNum = True
                End If
            Else        'this is the okay condition
                fValidateNum = True         'number is between min and max value.
            End If
        ElseIf (Trim(sInputValue) = "") And bBlankOK = True Then        'Blank is okay
            fValidateNum = True
        Else        'Msgbox to indicate non number
            MsgBox("Blank or Non-Numeric " & sValueName & " Value: " & sInputValue, MsgBoxStyle.OkOnly, "TransIn Error")
            fValidateNum = False         'Fails if not numeric
        End If

    End Function

    ''' <summary>
    ''' Walks every header text and combo box collected by subLoadControlArray and checks each one
    ''' against its :field record in gsSettingsArray. It stops at the first failure, and a blank
    ''' required field also gets focus. Controls without a record pass, and the result is that of
    ''' the last control checked. Without a settings file it warns and passes everything.
    ''' </summary>
    Public Function fValHeaderCtrl(ByVal objContainer As Control) As Boolean
        'This routine takes the objContainer as an input and will check all top-level text/combo boxes contained with
        'the control to ensure that they contain valid data as described in the style file.  The objContainer is typicaly the form frmTransIn
        'objContainer (object):  Container object (Form, Frame, Tabstrip, GroupBox)
        'Return (boolean)
        Dim iMinValue As Integer
        Dim iMaxValue As Integer
        Dim sControlName As String
        Dim sControlType As String
        Dim sEditable As String
        Dim sControlText As String
        Dim ctrlObject As Control
        Dim cboObject As ComboBox
        Dim txtObject As TextBox

        ' Gets all header text boxes and combo boxes

        If gsSettingsFile = "" Then
            MsgBox("Settings file not defined - Validation will be skipped. Turn off Validation if you do not want to see this message", MsgBoxStyle.OkOnly, "TransIn Warning")
            fValHeaderCtrl = True
        Else

            ' The collection is cleared first because subLoadControlArray only appends.
            colHeaderControls.Clear()
            subLoadControlArray(frmTransIn)
            fValHeaderCtrl = False

            For Each ctrlObject In colHeaderControls
                sControlName = ctrlObject.Name
                If TypeOf ctrlObject Is TextBox Then
                    txtObject = CType(ctrlObject, TextBox)
                    sControlText = Trim(txtObject.Text)
                ElseIf TypeOf ctrlObject Is ComboBox Then
                    cboObject = CType(ctrlObject, ComboBox)
                    sControlText = Trim(cboObject.Text)
                Else        'Not implemented object type
                    fValHeaderCtrl = False
                    Exit For
                End If

                ' Controls are matched to settings by exact control name, the same name that
                ' :field records use.
                Dim iSettingIdx As Integer = fGetSettingIndex(sControlName)

                'Check if ctrl is found in settings array or not
                If iSettingIdx = -1 Then
                    'Control not found - don't check - assume returns True
                    fValHeaderCtrl = True
                Else        'valid values from Settings array add here.
                    sControlType = gsSettingsArray(1, iSettingIdx)
                    sEditable = gsSettingsArray(2, iSettingIdx)
                    If IsNumeric(gsSettingsArray(3, iSettingIdx)) Then iMinValue = CInt(gsSettingsArray(3, iSettingIdx))
                    If IsNumeric(gsSettingsArray(4, iSettingIdx)) Then iMaxValue = CInt(gsSettingsArray(4, iSettingIdx))
                    'check if control value is empty - shouldn't be...should at least fill with default.
                    If sControlText.Length = 0 Then
                        ' Editable TRUE lets the field stay blank; any other editable value makes
                        ' it required.
                        If sEditable.ToUpper = "TRUE" Then
                            fValHeaderCtrl = True
                        Else 'Required fields cannot be null - get checked here.
                            MsgBox("Blank value not allowed in " & sControlName, MsgBoxStyle.OkOnly, "Data Error")
                            fValHeaderCtrl = False
                            ctrlObject.Focus()
                            Exit For
                        End If
                    Else  'Control value not empty, Validate value as type
                        ' "text" and "picklist" values are checked only for commas, "number"
                        ' values for range; any other type leaves the result of the previous
                        ' control in place.
                        Select Case sControlType
                            Case "text", "picklist"
                                If fCheckComma(sControlText) Then
                                    fValHeaderCtrl = True
                                Else
                                    fValHeaderCtrl = False
                                    Exit For
                                End If
                            Case "number"
                                If fValidateNum(sControlText, sControlName, CShort(iMinValue), iMaxValue, sEditable) Then
                                    fValHeaderCtrl = True
                                Else
                                    fValHeaderCtrl = False
                                    Exit For
                                End If
                        End Select
                    End If
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Adds the nine layer choices, each starting with its code digit; the digits line up with the
    ''' layer codes fValCrownPosition accepts, such as 6 for fine woody debris.
    ''' </summary>
    Public Function fLoadCanopyPosValues() As Boolean
        ' Load up the choices for the Canopy Position Values for use by data entry
        frmTransIn.cboCanopyPos.Items.Add("1 Overstory Tree")
        frmTransIn.cboCanopyPos.Items.Add("2 Subordinate Tree")
        frmTransIn.cboCanopyPos.Items.Add("3 Intermediate Veg")
        frmTransIn.cboCanopyPos.Items.Add("4 Ground Veg")
        frmTransIn.cboCanopyPos.Items.Add("5 Surface")
        frmTransIn.cboCanopyPos.Items.Add("6 Fine WD") ' was 11
        frmTransIn.cboCanopyPos.Items.Add("7 Course WD") ' Was 12
        frmTransIn.cboCanopyPos.Items.Add("8 FuelBed") ' was 13
        frmTransIn.cboCanopyPos.Items.Add("9 Trace") ' Was 9
        fLoadCanopyPosValues = True
    End Function

    ''' <summary>
    ''' Rebuilds the species tree as a root "Species" node with one child per entry of
    ''' gsaSpeciesGroup, in the same order. Each species with a scientific name goes under the group
    ''' node whose position equals the index of its group name in gsaSpeciesGroup, or under the
    ''' root when that group has no node. The node Tag keeps the species code, so a selected node
    ''' can be mapped back to gsaSpecies. The build needs the species array to extend past column 0.
    ''' </summary>
    Public Function fLoadSpeciesViewer() As Boolean
        'New species list format - use TreeView
        Dim j As Integer
        Dim sGroupName As String
        Dim sItemName As String
        Dim objParent As TreeNode
        Dim objChild As TreeNode

        If UBound(gsaSpecies, 2) > 0 Then
            frmSpList.trvSpecies.BeginUpdate()
            frmSpList.trvSpecies.Nodes.Clear()
            ' Add top-level group node
            objParent = New TreeNode("Species")
            ' Add second-level group nodes
            For Each sGroupName In gsaSpeciesGroup
                objParent.Nodes.Add(sGroupName)
            Next
            'Loop through species list and add entries under groupnames
            For j = 0 To UBound(gsaSpecies, 2)
                If gsaSpecies(0, j) <> "" Then
                    ' The node text is the scientific name (still padded to 15 characters)
                    ' followed by the abbreviation.
                    sItemName = gsaSpecies(0, j) & " " & gsaSpecies(1, j)
                    sGroupName = gsaSpecies(3, j)
                    objChild = New TreeNode(sItemName)
                    objChild.Tag = j            'Put index into item info
                    ' Species read before the first group line keep the default group "Species",
                    ' which has no group node when the file has groups; they go under the root.
                    If Array.IndexOf(gsaSpeciesGroup, sGroupName) = -1 Then objParent.Nodes.Add(objChild) Else objParent.Nodes.Item(Array.IndexOf(gsaSpeciesGroup, sGroupName)).Nodes.Add(objChild)
                End If
            Next
            'Add item to the treeview
            frmSpList.trvSpecies.Nodes.Add(objParent)
            frmSpList.trvSpecies.EndUpdate()
            fLoadSpeciesViewer = True
            ' The group count leaves out species put straight under the root. The species count
            ' shown is the upper bound of the code range, so it reads 500 whenever no code is
            ' larger, whatever the number of records read.
            MsgBox("Loaded " & gsaSpeciesGroup.Length & " Groups and " & UBound(gsaSpecies, 2) & "Species", MsgBoxStyle.OkOnly, "TransIn: Message")
        Else
            fLoadSpeciesViewer = False
            MsgBox("No Species Codes Loaded into Help - Parameter File Error", MsgBoxStyle.OkOnly, "TransIn: Warning")
        End If
    End Function

    ''' <summary>
    ''' Appends one grid row built from the six entry boxes in the same order as gsaTransAttrib,
    ''' with each value trimmed.
    ''' </summary>
    Public Function fAddRow() As Boolean
        ' This function adds a list item from the 6 text boxes (PNT,SP,DBH...HT)
        Dim newItem As ListViewItem
        fAddRow = False
        newItem = New ListViewItem(Trim(frmTransIn.txtEntryPNT.Text))
        newItem.SubItems.Add(Trim(frmTransIn.txtEntrySP.Text))
        newItem.SubItems.Add(Trim(frmTransIn.txtEntryDBH.Text))
        newItem.SubItems.Add(Trim(frmTransIn.txtEntryCD.Text))
        newItem.SubItems.Add(Trim(frmTransIn.txtEntryCP.Text))
        newItem.SubItems.Add(Trim(frmTransIn.txtEntryHght.Text))
        frmTransIn.grdTransect.Items.Add(newItem)
        fAddRow = True
    End Function

    ''' <summary>
    ''' Inserts a row that carries only the point number and five blank columns at the given index;
    ''' a negative index shows a message instead.
    ''' </summary>
    Public Function fInsertRow(ByVal iEditItem As Integer) As Boolean
        ' This function ISN' IT USED - USE fReplaceRow instead - LEAVE TO PRESERVER ORIGINAL CODE
        Dim newItem As ListViewItem
        fInsertRow = False
        If iEditItem >= 0 Then
            newItem = New ListViewItem(frmTransIn.txtEntryPNT.Text)
            newItem.SubItems.Add("")
            newItem.SubItems.Add("")
            newItem.SubItems.Add("")
            newItem.SubItems.Add("")
            newItem.SubItems.Add("")
            frmTransIn.grdTransect.Items.Insert(iEditItem, newItem)
            fInsertRow = True
        Else        'No item selected
            MsgBox("Position Item Not Selected in List", MsgBoxStyle.OkOnly, "TransIn Error")
            fInsertRow = False
        End If
    End Function

    ''' <summary>
    ''' Replaces the row at iEditItem with the six entry-box values; removing and then inserting at
    ''' the same index keeps the row's position. The values are copied untrimmed, and an index
    ''' outside the grid only shows a message.
    ''' </summary>
    Public Function fReplaceRow(ByVal iEditItem As Integer) As Boolean
        'This function takes the values in the transect data entry boxes and inserts it into a new
        'row before deleting the current row at index the value iEditItem
        Dim newItem As ListViewItem
        Dim selectItem As ListViewItem
        fReplaceRow = False
        If iEditItem >= 0 And iEditItem < frmTransIn.grdTransect.Items.Count Then
            newItem = New ListViewItem(frmTransIn.txtEntryPNT.Text)
            newItem.SubItems.Add(frmTransIn.txtEntrySP.Text)
            newItem.SubItems.Add(frmTransIn.txtEntryDBH.Text)
            newItem.SubItems.Add(frmTransIn.txtEntryCD.Text)
            newItem.SubItems.Add(frmTransIn.txtEntryCP.Text)
            newItem.SubItems.Add(frmTransIn.txtEntryHght.Text)

            selectItem = frmTransIn.grdTransect.Items.Item(iEditItem)
            frmTransIn.grdTransect.Items.Remove(selectItem)
            frmTransIn.grdTransect.Items.Insert(iEditItem, newItem)
            fReplaceRow = True
        Else        'No item selected
            MsgBox("Edit Item Not Selected", MsgBoxStyle.OkOnly, "TransIn Error")
            fReplaceRow = False
        End If
    End Function

    ''' <summary>
    ''' Copies a grid row back into the six entry boxes, so the row needs six columns, as fAddRow,
    ''' fReplaceRow and fLoadCSVData create.
    ''' </summary>
    Public Function fLoadDataEntryBoxes(ByVal lvSelectedRow As ListViewItem) As Boolean
        ' Load up 6 fields on data entry (PNT, SP, DBH...) when row item is clicked from selected
        ' row in the grid

        frmTransIn.txtEntryPNT.Text = lvSelectedRow.SubItems(0).Text
        frmTransIn.txtEntrySP.Text = lvSelectedRow.SubItems(1).Text
        frmTransIn.txtEntryDBH.Text = lvSelectedRow.SubItems(2).Text
        frmTransIn.txtEntryCD.Text = lvSelectedRow.SubItems(3).Text
        frmTransIn.txtEntryCP.Text = lvSelectedRow.SubItems(4).Text
        frmTransIn.txtEntryHght.Text = lvSelectedRow.SubItems(5).Text

    End Function

    ''' <summary>
    ''' Shows a folder picker that starts at gsDataDirectory. On OK the chosen folder becomes
    ''' gsDataDirectory, where fSaveData writes plots and the file dialogs start, and is shown in
    ''' txtDataPath; it returns True. Cancel leaves both unchanged and returns False.
    ''' </summary>
    Public Function fGetDataPath() As Boolean
        ' Routine to choose the folder where plots are saved
        Dim FD As FolderBrowserDialog = New FolderBrowserDialog()
        fGetDataPath = False
        If Directory.Exists(gsDataDirectory) Then FD.SelectedPath = gsDataDirectory

        If FD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            gsDataDirectory = FD.SelectedPath
            frmTransIn.txtDataPath.Text = gsDataDirectory
            fGetDataPath = True
        End If
    End Function

    ''' <summary>
    ''' Lets the user pick a .plt file, clears all entry fields outside the setup tab and the grid,
    ''' then loads the file with fLoadCSVData. A failed load leaves the form cleared. On success the
    ''' folder of the file becomes gsDataDirectory, so "...\Plots\A1_T3.plt" sets "...\Plots".
    ''' </summary>
    Public Function fStartPlotEditing() As Boolean
        ' Loads up transect values to grid for editing

        Dim FD As OpenFileDialog = New OpenFileDialog()
        Dim sPlotFileName As String
        fStartPlotEditing = False
        ' Unlike the other dialogs, this one tests that the folder exists before using it.
        If Directory.Exists(gsDataDirectory) Then FD.InitialDirectory = gsDataDirectory
        FD.Filter = "Trans (*.plt)|*.plt|All (*.*)|*.*"
        FD.FilterIndex = 1

        If FD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If File.Exists(FD.FileName) Then
                'Clear Textboxes
                subClearTextBoxes(frmTransIn)
                'Clear Transect Grid
                frmTransIn.grdTransect.Items.Clear()
                frmTransIn.cmdRowEnter.Text = "+"
                frmTransIn.cmdRowEnter.BackColor = Color.PowderBlue
                gEditRow = -1
                sPlotFileName = FD.FileName
                If fLoadCSVData(sPlotFileName) Then
                    MsgBox("Plot Data Loaded for Editing...", MsgBoxStyle.OkOnly, "TransIn")
                    frmTransIn.txtEditFile.Text = sPlotFileName
                    ' Save last directory and load into settings file.
                    gsDataDirectory = Path.GetDirectoryName(sPlotFileName)
                    frmTransIn.txtDataPath.Text = gsDataDirectory
                    fStartPlotEditing = True
                Else
                    MsgBox("Error:Plot Data Not Loaded", MsgBoxStyle.OkOnly, "TransIn Error")
                    frmTransIn.txtEditFile.Text = ""
                End If
            Else
                MsgBox("File Not Selected", MsgBoxStyle.OkOnly, "Warning: No Transect File")
                frmTransIn.txtEditFile.Text = ""
            End If
        Else
            MsgBox("File Not Selected", MsgBoxStyle.OkOnly, "Warning: No Transect File")
            frmTransIn.txtEditFile.Text = ""
        End If
    End Function

    ''' <summary>
    ''' Trims the text and then cuts or left-pads it with spaces to exactly iLength characters:
    ''' ("42", 5) gives "   42" and ("123456", 4) gives "1234".
    ''' </summary>
    Public Function fLeftPad(ByVal sInString As String, ByVal iLength As Short) As String
        ' Routine to pad left of string - used by save to remove need of csv formatting.
        Dim iStrLen As Short
        sInString = Trim(sInString)
        iStrLen = Len(sInString)
        If iStrLen > iLength Then
            fLeftPad = Mid(sInString, 1, iLength)
        ElseIf iStrLen < iLength Then
            fLeftPad = Space(iLength - iStrLen) & sInString
        Else
            fLeftPad = sInString
        End If
    End Function

    ''' <summary>
    ''' Splits the trimmed line on every comma and returns the trimmed field at ItemIndex. A Nothing
    ''' or blank line, or an index past the last field, returns "". There is no quoting, so
    ''' (":field,txtA,number", 2) gives "number" and index 5 gives "".
    ''' </summary>
    Public Function fParseString(ByVal sCSVString As String, ByVal ItemIndex As Integer) As String
        ' Routine to get entry off of CSV like string - this is used by loaddata routine
        ' used to load csv data from the saved file version to screen.
        Dim sCSVItems() As String
        fParseString = ""
        If sCSVString IsNot Nothing Then
            Dim sStr As String = sCSVString.Trim
            If sStr.Length > 0 Then
                sCSVItems = sStr.Split(","c)
                If ItemIndex <= sCSVItems.GetUpperBound(0) Then
                    fParseString = sCSVItems(ItemIndex).Trim
                End If
            Else
                fParseString = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the plot format written by fSaveCSVData: a ":transin" line, then "controlName,value"
    ''' header lines up to a line starting ":point", then grid rows up to ":comment", then comment
    ''' text. It returns False if the first line is wrong or the file ends before the ":point" or
    ''' ":comment" marker.
    ''' </summary>
    Public Function fLoadCSVData(ByVal sTransectFileName As String) As Boolean
        ' Load data from a saved csv file into the transect entry form
        'Inputs: top level form object frmTransIn
        'Outputs: Boolean value if successful or not.

        Dim sCommentStr As String
        Dim sLine As String
        Dim iHeadQty As Integer
        Dim newItem As ListViewItem
        Dim sKey As String
        Dim strData As String

        fLoadCSVData = False
        If File.Exists(sTransectFileName) Then
            Using sr As StreamReader = New StreamReader(sTransectFileName)
                iHeadQty = 0
                sLine = sr.ReadLine()
                ' The marker comparisons lower-case the line, so ":TransIn" or ":POINT" are also
                ' recognised.
                If sLine.ToLower.StartsWith(":transin") = True Then
                    sLine = sr.ReadLine
                    Do While Not sLine.ToLower.StartsWith(":point")
                        sKey = fParseString(sLine, 0)
                        strData = fParseString(sLine, 1)
                        Dim ct As Control
                        ' Each header value goes to the control with the saved name anywhere on
                        ' the form; a saved name that no longer exists only produces a warning.
                        ct = fGetControl(frmTransIn, sKey)
                        If ct IsNot Nothing Then
                            ct.Text = strData
                        Else
                            MsgBox("Data entry field " & sKey & " not found", MsgBoxStyle.OkOnly, "TransIn")
                        End If
                        sLine = sr.ReadLine
                        ' The end-of-file test runs after the next line has been read, so a file
                        ' must have at least one more line after the ":point" marker.
                        If sr.EndOfStream Then
                            MsgBox("End of file before transect data", MsgBoxStyle.OkOnly, "TransIn Error")
                            fLoadCSVData = False     'Failed unsuccessful return
                            Exit Function
                        End If
                    Loop
                    ' Read Transect datalines
                    sLine = sr.ReadLine
                    Do While Not sLine.ToLower.StartsWith(":comment")
                        ' Blank lines and lines of exactly ",,,," are left out of the grid.
                        If Trim(sLine) <> ",,,," And Trim(sLine) <> "" Then
                            ' Function to parse comma delim into entries....do it here.
                            newItem = New ListViewItem(fParseString(sLine, 0))
                            ' The number of columns read follows the rows of gsaTransAttrib: field
                            ' 0 plus fields 1 to 5 give six columns, with missing fields read as
                            ' "".
                            For i As Integer = 1 To gsaTransAttrib.GetUpperBound(0)
                                newItem.SubItems.Add(fParseString(sLine, i))
                            Next
                            frmTransIn.grdTransect.Items.Add(newItem)
                        End If
                        If sr.EndOfStream Then
                            MsgBox("End file before finding Comment data", MsgBoxStyle.OkOnly, "TransIn Error")
                            fLoadCSVData = False
                            Exit Function
                        End If
                        sLine = sr.ReadLine
                    Loop
                    ' Read Comment lines
                    frmTransIn.txtComment.Text = ""
                    Do While Not sr.EndOfStream
                        sCommentStr = sr.ReadLine
                        ' Comment lines are joined without line breaks, so lines "a" and "b" load
                        ' as "ab".
                        frmTransIn.txtComment.Text = frmTransIn.txtComment.Text & sCommentStr
                    Loop

                    fLoadCSVData = True
                Else
                    ' will have first file name as current.
                    MsgBox("Not a transect file, Please reselect the edit file.", MsgBoxStyle.OkOnly, "TransIn Error")
                    fLoadCSVData = False
                End If
                sr.Close()
            End Using
        Else        'Transect file not found.
            MsgBox("Transect File not found.", MsgBoxStyle.OkOnly, "Trans_In Warning")
            fLoadCSVData = False
        End If
    End Function

    ''' <summary>
    ''' Saves the form to "&lt;gsDataDirectory&gt;\&lt;PLOT ID&gt;_&lt;GPS TARGET&gt;.plt" with both
    ''' parts upper-cased, so plot "a1" and target "t3" give "A1_T3.plt". If validation is on, only
    ''' the header fields are checked here. After a successful save it writes a backup copy, named
    ''' with the date and time digits, to the user's application-data folder.
    ''' </summary>
    Public Function fSaveData() As Boolean
        ' This is a calling routine used to save transect data to file
        Dim sPlotFileName As String
        Dim sPlotID, sGPSTarget As String
        Dim p, f, t As String
        Dim sBackupPlotName As String

        fSaveData = False
        sPlotID = Trim(frmTransIn.txtPlotID.Text.ToUpper)
        ' "PLOT_ID" is treated like an empty ID.
        If sPlotID = "" Or sPlotID = "PLOT_ID" Then
            MsgBox("Please enter plot ID before saving", MsgBoxStyle.OkOnly, "TransIn")
            fSaveData = False
            Exit Function
        End If
        If frmTransIn.chkValidation.Checked = True Then     ' Check Transects before writing data to file
            If fValHeaderCtrl(frmTransIn) = False Then
                fSaveData = False           'Header not ok - exit without performing data load
                Exit Function
            End If
        End If

        sGPSTarget = Trim(frmTransIn.txtGPSTarget.Text.ToUpper)
        sPlotFileName = gsDataDirectory & "\" & sPlotID & "_" & sGPSTarget & ".plt"
        sBackupPlotName = sPlotID & "_" & sGPSTarget
        p = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' Removing '/' from the short date and ':' from the short time keeps the backup name a
        ' valid file name; the digits that remain depend on the culture settings.
        f = DateTime.Today.ToShortDateString.Replace("/", "")
        t = DateTime.Now.ToShortTimeString.Replace(":", "")
        Dim sBPlotFileName As String = p & "\" & sBackupPlotName & f.Trim & "_" & t.Trim & ".plk"
        ' Only the main file gets the overwrite prompt; each backup gets its own timestamped name.
        If File.Exists(sPlotFileName) Then
            If MsgBox("File already exists, overwrite?", MsgBoxStyle.YesNo, "Trans_In Warning") = MsgBoxResult.No Then
                fSaveData = False
                Exit Function
            End If
        End If
        If fSaveCSVData(sPlotFileName) Then
            MsgBox("Data Saved to Transect File: " & sPlotFileName, MsgBoxStyle.OkOnly, "TransIn")
            fSaveData = True
            ' The backup's result is ignored, so the function has already returned True for the
            ' main file by this point.
            fSaveCSVData(sBPlotFileName) 'Save backup file
        Else
            fSaveData = False
        End If

    End Function

    ''' <summary>
    ''' Writes the plot in the format fLoadCSVData reads: ":transin", then one "name,value" line per
    ''' header control in subLoadControlArray order, then the ":point" header line, the grid rows
    ''' joined by commas, ":comment" and the comment text. It overwrites any existing file at
    ''' sFileName.
    ''' </summary>
    Public Function fSaveCSVData(ByVal sFileName As String) As Boolean
        ' Save data to file from transect entry form
        Dim i As Integer
        Dim sLine As String
        Dim sValue As String
        Dim itmColl As ListView.ListViewItemCollection
        Dim Item As ListViewItem
        Dim itemindex As Short
        Dim ctrlObject As Control
        Dim txtObject As TextBox
        Dim cboObject As ComboBox
        Dim bWriteSuccess As Boolean = False

        Using fs As StreamWriter = New StreamWriter(sFileName, False)
            sLine = ":transin"
            fs.WriteLine(sLine)

            ' Save header records
            colHeaderControls.Clear()
            ' Rebuilds the header list now, so any controls changed since the last validation are
            ' included.
            subLoadControlArray(frmTransIn)

            For Each ctrlObject In colHeaderControls
                If TypeOf ctrlObject Is TextBox Then
                    txtObject = CType(ctrlObject, TextBox)
                    ' Header values are written unquoted; only fValHeaderCtrl, when validation is
                    ' on, rejects values containing commas.
                    sLine = txtObject.Name & "," & txtObject.Text.Trim
                    fs.WriteLine(sLine)
                ElseIf TypeOf ctrlObject Is ComboBox Then
                    cboObject = CType(ctrlObject, ComboBox)
                    sLine = cboObject.Name & "," & cboObject.Text.Trim
                    fs.WriteLine(sLine)
                End If
            Next

            'Write Transect Data

            sLine = ":point,LCCode,Size,CDFreq,Layer"
            fs.WriteLine(sLine)
            itmColl = frmTransIn.grdTransect.Items
            If itmColl.Count > 0 Then
                ' Sized from the first row's column count.
                Dim sCSArray(itmColl(0).SubItems.Count) As String  'Use array to track data before writing to file
                For itemindex = 0 To itmColl.Count - 1

                    Item = itmColl(itemindex)
                    sValue = ""
                    'build comma delimited string
                    For i = 0 To Item.SubItems.Count - 2
                        sValue = sValue + Item.SubItems(i).Text & ","
                        sCSArray(i) = Item.SubItems(i).Text
                    Next
                    ' Tack on last item without comma
                    sValue = sValue + Item.SubItems(i).Text
                    sCSArray(i) = Item.SubItems(i).Text

                    'If line is blank - then warn before trying to save
                    If Trim(sValue) = ",,,,," Then
                        If MsgBox("Missing Data at:" & vbCrLf & " : " & sCSArray(0) & " : " & sCSArray(0) & vbCrLf & "Do You Want to Continue Saving Records?", MsgBoxStyle.YesNo, "Transect Error") = MsgBoxResult.No Then
                            Item.Selected = True
                            fSaveCSVData = False
                            Exit Function
                        End If
                    End If

                    fs.WriteLine(sValue)

                Next itemindex
            End If

            'Write Comments
            fs.WriteLine(":comment")
            fs.WriteLine(frmTransIn.txtComment.Text)
            fSaveCSVData = True
            fs.Close()
        End Using
    End Function

    ''' <summary>
    ''' Appends every TextBox and ComboBox under objContainer to colHeaderControls. It searches
    ''' containers depth-first but does not enter text or combo boxes, and it skips the containers
    ''' named tabSetup, tabTransect and tabComment, so controls on those tabs are neither saved as
    ''' headers nor validated. Callers must clear the collection first.
    ''' </summary>
    Friend Sub subLoadControlArray(ByVal objContainer As Control)
        'This subroutine iterates through the tree of control objects - including ONLY one level of tab controls (in case
        'additional tabs are added that are not desired to be in control list)  Calls itself if objects are found that
        'have controls.  Adds all header controls (text or combobox type)
        'Inputs: objContainer (Control):  object container for type control, in this case, the form frmTransIn
        'Outputs: colHeaderControls - collection of controls of text or combobox type
        '         Object Level variable (Control)

        'Not a control array
        Dim ctrlObject As Control

        For Each ctrlObject In objContainer.Controls
            If TypeOf ctrlObject Is TextBox Then
                colHeaderControls.Add(ctrlObject)
            ElseIf TypeOf ctrlObject Is ComboBox Then
                colHeaderControls.Add(ctrlObject)
            ElseIf ctrlObject.Controls.Count > 0 Then
                If ctrlObject.Name <> "tabSetup" And _
                      ctrlObject.Name <> "tabTransect" And _
                      ctrlObject.Name <> "tabComment" Then
                    subLoadControlArray(ctrlObject)
                End If
            End If
        Next ctrlObject

    End Sub

    ''' <summary>
    ''' Searches depth-first through the child controls in Controls order and returns the first
    ''' control whose name matches exactly, or Nothing when none does. The settings and plot loaders
    ''' use it to reach controls by the name stored in their files.
    ''' </summary>
    Public Function fGetControl(ByVal objContainer As Control, ByVal sControlName As String) As Control
        'This Function searches recursively into the container object parameter for the specified
        'Control and if found returns in function name.  Otherwise, function name is set to nothing.
        'Inputs: (Control) objContainer:  container object for current object (empty - to be used for recursive calls)
        '        (String) sControlName: name of control to look for
        'Returns:  (Control) fGetControl as control object or nothing if not found
        Dim ctrlObject As Control
        fGetControl = Nothing
        For Each ctrlObject In objContainer.Controls
            If ctrlObject.Name = sControlName Then
                fGetControl = ctrlObject
                Exit For
            ElseIf ctrlObject.Controls.Count > 0 Then
                fGetControl = fGetControl(ctrlObject, sControlName)
                If fGetControl IsNot Nothing Then
                    Exit For
                End If
            End If
        Next ctrlObject
    End Function

    ''' <summary>
    ''' Returns the column of gsSettingsArray whose row 0 equals sName, scanning from column 0 so
    ''' the first match wins if a field is listed twice; -1 when no :field record names the control.
    ''' </summary>
    Public Function fGetSettingIndex(ByVal sName As String) As Integer
        ' Routine to get the index of the setting based on the name of the control
        Dim i As Integer
        fGetSettingIndex = -1
        For i = 0 To gsSettingsArray.GetUpperBound(1)
            If gsSettingsArray(0, i) = sName Then
                fGetSettingIndex = i
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Clears the text of every TextBox and ComboBox under objContainer, entering every container
    ''' except tabSetup, so the setup tab keeps its values. Combo items stay in place; only the
    ''' displayed text is cleared.
    ''' </summary>
    Friend Sub subClearTextBoxes(ByVal objContainer As Control)
        'This Function clears all texbox and combobox controls 
        Dim ctrlObject As Control
        'Not a control array
        For Each ctrlObject In objContainer.Controls
            If TypeOf ctrlObject Is TextBox Then
                Dim txtObject As TextBox
                txtObject = CType(ctrlObject, TextBox)
                txtObject.Text = ""
            ElseIf TypeOf ctrlObject Is ComboBox Then
                Dim cboObject As ComboBox
                cboObject = CType(ctrlObject, ComboBox)
                cboObject.Text = ""
            ElseIf ctrlObject.Controls.Count > 0 Then
                If ctrlObject.Name <> "tabSetup" Then
                    subClearTextBoxes(ctrlObject)
                End If
            End If
        Next ctrlObject

    End Sub

End Module
