<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Select a Parameter File to Load Species List")
        Me.mainMenuSpeciesList = New System.Windows.Forms.MainMenu
        Me.MenuDone = New System.Windows.Forms.MenuItem
        Me.MenuCancel = New System.Windows.Forms.MenuItem
        Me.trvSpecies = New System.Windows.Forms.TreeView
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mainMenuSpeciesList
        '
        Me.mainMenuSpeciesList.MenuItems.Add(Me.MenuDone)
        Me.mainMenuSpeciesList.MenuItems.Add(Me.MenuCancel)
        '
        'MenuDone
        '
        Me.MenuDone.Text = "Done"
        '
        'MenuCancel
        '
        Me.MenuCancel.Text = "Cancel"
        '
        'trvSpecies
        '
        Me.trvSpecies.Location = New System.Drawing.Point(15, 24)
        Me.trvSpecies.Name = "trvSpecies"
        TreeNode1.Text = "Select a Parameter File to Load Species List"
        Me.trvSpecies.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.trvSpecies.Size = New System.Drawing.Size(211, 221)
        Me.trvSpecies.TabIndex = 11
        Me.trvSpecies.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 16)
        Me.Label1.Text = "Project Species List"
        '
        'frmSpList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.trvSpecies)
        Me.Menu = Me.mainMenuSpeciesList
        Me.MinimizeBox = False
        Me.Name = "frmSpList"
        Me.Text = "TransIn: Species List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvSpecies As System.Windows.Forms.TreeView
    Private mainMenuSpeciesList As System.Windows.Forms.MainMenu
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuDone As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCancel As System.Windows.Forms.MenuItem
End Class
