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
        Assert.Equal("", txtFileName.Text)
        Assert.Equal("", txtFolderName.Text)
        Assert.False(btnChange.Enabled)

        txtFileName.Text = "in.csv"
        Assert.False(btnChange.Enabled)
        txtFolderName.Text = "out\"
        Assert.True(btnChange.Enabled)
        txtFileName.Text = "   "
        Assert.False(btnChange.Enabled)
        txtFileName.Text = "in.csv"
        txtFolderName.Text = ""
        Assert.False(btnChange.Enabled)

        CType(frm.Controls("btnEnd"), Button).PerformClick()
        Assert.False(frm.Visible)
        ' Application.Exit leaves a quit message that would end the next test's message box.
        Application.DoEvents()
    End Sub

End Class
