<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensAndEnablesConvertOnlyWithBothPaths()
        Dim frm As New frmChange
        frm.Show()
        Dim txtFileName = frm.Controls("txtFileName")
        Dim txtFolderName = frm.Controls("txtFolderName")
        Dim btnChange = frm.Controls("btnChange")

        Assert.Equal("被保険者証記号・番号変換ツール", frm.Text)
        ' Both path boxes start empty and the convert button starts disabled.
        Assert.Equal("", txtFileName.Text)
        Assert.Equal("", txtFolderName.Text)
        Assert.False(btnChange.Enabled)

        txtFileName.Text = "in.csv"
        Assert.False(btnChange.Enabled)
        txtFolderName.Text = "out\"
        Assert.True(btnChange.Enabled)
        ' A path of only spaces counts as empty.
        txtFileName.Text = "   "
        Assert.False(btnChange.Enabled)
        txtFileName.Text = "in.csv"
        ' Clearing the folder disables the button again, so both paths are needed.
        txtFolderName.Text = ""
        Assert.False(btnChange.Enabled)

        CType(frm.Controls("btnEnd"), Button).PerformClick()
        ' btnEnd leaves the main window hidden.
        Assert.False(frm.Visible)
        ' Application.Exit leaves a quit message that would end the next test's message box.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub PicksInputFileAndOutputFolder()
        Dim frm As New frmChange
        frm.Show()
        Dim inFile = Ui.Input("2")
        ' The expected folder text ends in a backslash, the form it takes when stored in the box.
        Dim personal = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\"
        ' Mono's file dialog: type the path into the empty file-name box and click Open.
        Ui.Click(frm.Controls("btnOpenFileDialog"),
            Sub(f)
                f.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = inFile
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
            End Sub)
        Assert.Equal(inFile, frm.Controls("txtFileName").Text)

        ' Mono's folder dialog: choose the Personal folder and click OK.
        Ui.Click(frm.Controls("btnOpenFolderDialog"),
            Sub(f)
                Dim tree = f.Controls.OfType(Of TreeView).Single()
                ' Personal is looked up among the children of the dialog tree's first root node.
                tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
        Assert.Equal(personal, frm.Controls("txtFolderName").Text)
        Assert.True(frm.Controls("btnChange").Enabled)

        ' Cancelling the folder dialog leaves the folder chosen before in the box.
        Ui.Click(frm.Controls("btnOpenFolderDialog"), Sub(f) f.DialogResult = DialogResult.Cancel)
        Assert.Equal(personal, frm.Controls("txtFolderName").Text)
        frm.Dispose()
    End Sub

End Class
