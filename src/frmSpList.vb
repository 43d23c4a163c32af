''' <summary>
''' Fills frmTransIn's species field from a node picked in the project species tree and pre-fills
''' CP, DBH and CD by plant type. A usable node's Tag holds an index into gsaSpeciesAlpha and
''' gsaSpecies, and row 2 of gsaSpecies gives the type code. Selecting a tagged node or choosing
''' Done runs subSetSpecies and hides the form, while Cancel only hides it.
''' </summary>
Public Class frmSpList

    ' Set txtEntrySP, cp and dbh values based on selection from the treeview
    Private Sub subSetSpecies()
        Dim objCode As Object

        objCode = Me.trvSpecies.SelectedNode.Tag
        ' The Tag is converted through its text, so a Tag that is not a whole number makes CInt
        ' throw.
        Dim strSPAlpha As String = gsaSpeciesAlpha(CInt(objCode.ToString))

        ' StrComp returns 1 only when the code sorts after the empty string, so an empty or
        ' Nothing code leaves the entry form unchanged.
        If StrComp(strSPAlpha, "", CompareMethod.Text) = 1 Then
            frmTransIn.txtEntrySP.Text = strSPAlpha
            frmTransIn.txtEntryDBH.Text = ""
            frmTransIn.txtEntryCD.Text = ""

            Dim strProcType As String = gsaSpecies(2, CInt(objCode.ToString))
            ' C or H set CP to 1, S sets it to 3, G, F or A set it to 4, and B or any other code
            ' sets it to 5; focus goes to the field still to be filled.
            Select Case strProcType
                Case "C", "H"
                    frmTransIn.txtEntryCP.Text = "1"
                    frmTransIn.txtEntryDBH.Focus()
                Case "S"
                    frmTransIn.txtEntryCP.Text = "3"
                    frmTransIn.txtEntryCP.Focus()
                Case "G", "F", "A"
                    frmTransIn.txtEntryCP.Text = "4"
                    frmTransIn.txtEntryCP.Focus()
                Case "B"
                    ' Trim removes padding before the code is matched; FWD also presets DBH to 1.
                    Select Case Trim(strSPAlpha)
                        Case "FWD"
                            frmTransIn.txtEntryDBH.Text = "1"
                            frmTransIn.txtEntryCP.Text = "5"
                            frmTransIn.txtEntryDBH.Focus()
                        Case "CWD"
                            frmTransIn.txtEntryCP.Text = "5"
                            frmTransIn.txtEntryDBH.Focus()
                        Case "LIT", "ProLit", "PRO"
                            frmTransIn.txtEntryCP.Text = "5"
                            frmTransIn.txtEntryCP.Focus()
                        Case Else
                            frmTransIn.txtEntryCP.Text = "5"
                            frmTransIn.txtEntryCP.Focus()
                    End Select
                Case Else
                    frmTransIn.txtEntryCP.Text = "5"
                    frmTransIn.txtEntryCP.Focus()
            End Select
        End If
    End Sub

    Private Sub trvSpecies_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvSpecies.AfterSelect
        ' Nodes without a Tag, such as the starting placeholder node, are ignored and the form
        ' stays open.
        If Me.trvSpecies.SelectedNode.Tag IsNot Nothing Then
            subSetSpecies()
            Me.Hide()
        End If
    End Sub

    Private Sub MenuDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDone.Click
        If Me.trvSpecies.SelectedNode IsNot Nothing AndAlso Me.trvSpecies.SelectedNode.Tag IsNot Nothing Then
            subSetSpecies()
        End If

        Me.Hide()
    End Sub

    Private Sub MenuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCancel.Click
        Me.Hide()
    End Sub

End Class
