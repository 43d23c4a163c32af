''' <summary>
''' Offers a pick list of the species already entered on the current plot and copies the chosen code
''' into frmTransIn's species field. Each activation rebuilds the list from column 1 of grdTransect,
''' keeping each code once, in first-seen order. Picking an entry or choosing Done writes the code
''' and hides the form, while Cancel only hides it. Because the form is hidden rather than closed,
''' the same instance is activated again and rebuilds its list.
''' </summary>
Public Class frmPlotSpList
    Private Sub frmPlotSpList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'build the species list based on what is in the listview of frmTransIn

        'this should be called every time the form is called because the plant list changes
        Dim itmList As ListViewItem
        Dim intPtr As Integer
        Dim strSpecies As String

        'do we have any items in the listvew?
        With frmTransIn.grdTransect.Items
            'incoming items in the listview are from the cbe and pff files
            'wsp files do not populate the listview
            'rebuild the list everytime this is activated because items change during a session.
            lstPlotSpecies.Items.Clear()
            'get rid of existing list
            If .Count > 0 Then
                Dim saPlotSpecies(.Count) As String
                'size the array
                For intPtr = 0 To .Count - 1 'base 0
                    'get the item
                    itmList = .Item(intPtr)
                    'get the Species code
                    'so we have the species from the transect.  
                    'does the plot list have that species? if not then add it
                    strSpecies = itmList.SubItems(1).Text
                    ' The array starts all Nothing and gets a code only at the row where that code
                    ' first appears, so for grid codes ABC, XYZ, ABC it holds ABC, XYZ, Nothing,
                    ' Nothing and the list shows ABC, XYZ.
                    If Array.IndexOf(saPlotSpecies, strSpecies) = -1 Then
                        saPlotSpecies(intPtr) = strSpecies
                        lstPlotSpecies.Items.Add(strSpecies)
                    End If
                Next
            End If
        End With
    End Sub

    'we have a plant, let's do it.
    Private Sub lstPlotSpecies_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPlotSpecies.SelectedValueChanged
        ' Skips events raised when the selection becomes empty.
        If lstPlotSpecies.SelectedItem IsNot Nothing Then
            frmTransIn.txtEntrySP.Text = lstPlotSpecies.SelectedItem.ToString()
            Me.Hide()
        End If
    End Sub

    Private Sub menuDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuDone.Click
        If lstPlotSpecies.SelectedItem IsNot Nothing Then
            frmTransIn.txtEntrySP.Text = lstPlotSpecies.SelectedItem.ToString()
        End If
        Me.Hide()
    End Sub

    Private Sub MenuCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCancel.Click
        Me.Hide()
    End Sub

End Class
