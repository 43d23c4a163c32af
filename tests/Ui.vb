' Test helper: all tests share one UI thread, where each test gets a new main form made as the
' program's start makes it (the default instance of My.Forms), and a timer that answers the
' program's dialogs from the replies the test gives.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    Private host As Control
    Private ticker As Timer
    Private replies As New Queue(Of Object)
    Private ReadOnly answered As New List(Of Form)
    Private seen As New List(Of String)

    ''' <summary>The main form: the default instance that My.Application shows at start.</summary>
    Friend ReadOnly Property Main As frmTransIn
        Get
            Return Global.TIApp.My.MyProject.Forms.frmTransIn
        End Get
    End Property

    ''' <summary>
    ''' Runs body on the UI thread. Each modal dialog that opens meanwhile takes the next reply: a
    ''' MsgBoxResult for a message box, a path for a file or folder dialog, Nothing to cancel one.
    ''' A dialog with no reply left is cancelled and fails the run. Returns the texts of the
    ''' dialogs: the message of a message box, the title of a file or folder dialog.
    ''' </summary>
    Friend Function Run(body As Action, ParamArray answers() As Object) As List(Of String)
        If host Is Nothing Then Start()
        Dim err As Exception = Nothing
        Dim work As Action = Sub()
                                 replies = New Queue(Of Object)(answers)
                                 seen = New List(Of String)
                                 ticker.Start()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     err = ex
                                 End Try
                                 ticker.Stop()
                             End Sub
        If Not host.BeginInvoke(work).AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("UI thread hangs")
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
        Assert.DoesNotContain(seen, Function(s) s.StartsWith("UNANSWERED"))
        Assert.Empty(replies)
        Return seen
    End Function

    ''' <summary>The rows of the main form's grid, each as its columns joined by commas.</summary>
    Friend Function Rows() As String()
        Return Main.grdTransect.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>The six entry boxes of the Trnsct tab, in grid order.</summary>
    Private Function EntryBoxes() As TextBox()
        Return {Main.txtEntryPNT, Main.txtEntrySP, Main.txtEntryDBH, Main.txtEntryCD, Main.txtEntryCP, Main.txtEntryHght}
    End Function

    ''' <summary>Types a row into the six entry boxes of the Trnsct tab.</summary>
    Friend Sub Entry(ParamArray values() As String)
        Main.TabControl.SelectedTab = Main.tabTransect
        For i As Integer = 0 To 5
            EntryBoxes()(i).Text = values(i)
        Next
    End Sub

    ''' <summary>The entry boxes' texts joined by commas.</summary>
    Friend Function Boxes() As String
        Return String.Join(",", EntryBoxes().Select(Function(b) b.Text))
    End Function

    ''' <summary>Raises a control's event as the control itself does, through its On... method.</summary>
    Friend Sub Raise(target As Control, onMethod As String, args As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public,
                                   Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>A new empty folder under the home folder, where the folder dialog can reach it.</summary>
    Friend Function NewFolder() As String
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Return Directory.CreateDirectory(Path.Combine(home, "TIAppTest-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Writes the lines to a file of the folder and returns its path.</summary>
    Friend Function WriteFile(folder As String, name As String, ParamArray lines() As String) As String
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>A species parameter file: code, scientific name, abbreviation and model code in
    ''' their fixed columns, under three groups.</summary>
    Friend Function SpeciesFile(folder As String) As String
        Dim rec = Function(code As Integer, name As String, abbrev As String, model As String) $"{code:0000} {name,-15}{abbrev,-6} {model}"
        Return WriteFile(folder, "species.dat", "1111 species", "G    Trees", rec(1, "Pinus ponderosa", "PIPO", "C"),
                         rec(2, "Quercus alba", "QUAL", "H"), "G    Shrubs", rec(20, "Manzanita", "ARCTO", "S"),
                         rec(21, "Bunchgrass", "FEID", "G"), "G    Ground", rec(10, "Fine woody", "FWD", "B"),
                         rec(11, "Coarse woody", "CWD", "B"), rec(12, "Profile", "PRO", "B"), rec(13, "Rock", "ROCK", "B"),
                         rec(30, "Pavement", "PAVE", "U"), "end")
    End Function

    ''' <summary>Loads SpeciesFile through the Parameter File button, as a user does.</summary>
    Friend Sub LoadSpecies(folder As String)
        Run(Sub() Main.cmdParamFile.PerformClick(), SpeciesFile(folder), MsgBoxResult.Ok)
    End Sub

    Private Sub Start()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim t As New Threading.Thread(Sub()
                                          host = New Control()
                                          host.CreateControl()
                                          ticker = New Timer With {.Interval = 50}
                                          AddHandler ticker.Tick, AddressOf Answer
                                          ready.Set()
                                          Application.Run()
                                      End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        ready.WaitOne()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        ' A copy: answering a dialog takes it out of OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse answered.Contains(f) Then Continue For
            Dim all = AllControls(f)
            Dim tree = all.OfType(Of TreeView).FirstOrDefault()
            If tree IsNot Nothing AndAlso tree.SelectedNode Is Nothing Then Continue For ' still filling
            answered.Add(f)
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim text As String = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
            If replies.Count = 0 Then
                seen.Add("UNANSWERED " & text)
                f.DialogResult = DialogResult.Cancel
                Continue For
            End If
            Dim reply As Object = replies.Dequeue()
            seen.Add(text)
            If TypeOf reply Is MsgBoxResult Then
                f.DialogResult = CType(CInt(reply), DialogResult)
            ElseIf reply Is Nothing Then
                f.DialogResult = DialogResult.Cancel
            Else
                If tree IsNot Nothing Then
                    ' Folder dialog: open the folder it starts at and pick the child the path names.
                    tree.SelectedNode.Expand()
                    tree.SelectedNode = tree.SelectedNode.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Path.GetFileName(CStr(reply)))
                Else
                    all.First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = CStr(reply)
                End If
                all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Open").PerformClick()
            End If
        Next
    End Sub

    Private Function AllControls(c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(AllControls(child))
        Next
        Return list
    End Function
End Module

''' <summary>
''' Base of the tests: each starts on a new main form, shown as the program's start shows it, with
''' the module's state as a fresh start leaves it and a new empty folder as data folder, which goes
''' at its end with the backups of the test plots (ids starting ZZT).
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable
    Protected ReadOnly Dir As String = Ui.NewFolder()

    Protected Sub New()
        Ui.Run(Sub()
                   Global.TIApp.My.MyProject.Forms.frmTransIn = Nothing
                   Ui.Main.Show()
                   gsDataDirectory = Dir
                   gsSettingsFile = ""
                   gsSettingsArray = New String(4, 1) {}
                   gsPointFlagArray = New String(100) {}
                   gbSpeciesLoaded = False
                   gLastPoint = 0
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Dir, True)
        For Each backup In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ZZT*.plk")
            File.Delete(backup)
        Next
    End Sub
End Class
