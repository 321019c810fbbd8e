''' <summary>JOBS 7-13: listing and choosing the files.</summary>
Public Class ListTests

    <Fact>
    Public Sub SelectFolderListsTheChosenFolder()
        Dim D As String = NewFolder("a.txt", "b.txt")
        Dim F As BFR.BFR = Open()
        F.txtDirN.Text = D
        ' Button1 opens the folder dialog. Answering OK keeps the folder already in txtDirN and
        ' lists it.
        Assert.Equal("Browse For Folder", Answer("OK", Sub() F.Button1.PerformClick()))
        Assert.Equal(D, F.txtDirN.Text)
        Assert.Equal("a.txt|b.txt", Listed(F))
        Assert.Equal("2", F.txtCount.Text)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub RefreshByMaskLeavesOutHiddenFiles()
        Dim D As String = NewFolder("a.txt", "b.log", ".hidden.txt")
        Dim F As BFR.BFR = Open()
        F.txtDirN.Text = D
        ' The mask keeps a.txt and drops b.log. ".hidden.txt" is left out even though it matches.
        F.txtFile.Text = "*.txt"
        F.btnRefresh.PerformClick()
        Assert.Equal("a.txt", Listed(F))
        Assert.Equal("1", F.txtCount.Text)
        F.txtDirN.Text = Path.Combine(D, "gone")
        ' A folder that does not exist brings up a message and leaves the list empty.
        Assert.NotNull(Answer("OK", Sub() F.btnRefresh.PerformClick()))
        Assert.Equal("", Listed(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub RefreshByRegularExpression()
        Dim D As String = NewFolder("a1.txt", "B2.txt", "c.txt", "d")
        Dim F As BFR.BFR = Open()
        F.txtDirN.Text = D
        F.chkRegEx.Checked = True
        ' a1.txt and B2.txt both match, so the pattern is applied ignoring case and ignoring the
        ' space in it. c.txt and d do not match.
        F.txtRegEx.Text = "^[ab] \d"
        F.btnRefresh.PerformClick()
        Assert.Equal("a1.txt|B2.txt", Listed(F))
        Assert.Equal("2", F.txtCount.Text)
        ' Of these four files, the stored expression at index 5 keeps only d, the name with no
        ' extension.
        F.ComboBox1.SelectedIndex = 5
        F.btnRefresh.PerformClick()
        Assert.Equal("d", Listed(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub BadRegularExpressionShowsErrorAndListStaysUsable()
        Dim D As String = NewFolder("a.txt")
        Dim F As BFR.BFR = Open()
        F.txtDirN.Text = D
        F.chkRegEx.Checked = True
        F.txtRegEx.Text = "(["
        ' The broken pattern is reported rather than thrown, and the mask works again once
        ' chkRegEx is off.
        Assert.StartsWith("Error in regular expression", Answer("OK", Sub() F.btnRefresh.PerformClick()))
        F.chkRegEx.Checked = False
        F.btnRefresh.PerformClick()
        Assert.Equal("a.txt", Listed(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SelectedCountFollowsSelection()
        Dim F As BFR.BFR = Open(NewFolder("a.txt", "b.txt", "c.txt"))
        ' Open tags every listed file, so all three count as selected.
        Assert.Equal("3", F.txtSelected.Text)
        F.btnUntagAll.PerformClick()
        Assert.Equal("0", F.txtSelected.Text)
        ' Each change of selection updates txtSelected.
        F.lstFile.Items(1).Selected = True
        Assert.Equal("1", F.txtSelected.Text)
        F.lstFile.Items(2).Selected = True
        Assert.Equal("2", F.txtSelected.Text)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub DroppedFilesReplaceListAndSetFolder()
        Dim D As String = NewFolder("x.txt", "y.txt")
        Dim F As BFR.BFR = Open(NewFolder("old.txt"))
        Directory.CreateDirectory(Path.Combine(D, "sub"))
        ' The drop holds two files and a folder, out of order. Only the files are listed, sorted,
        ' replacing old.txt, and txtDirN takes their folder.
        Dim Data As New DataObject(DataFormats.FileDrop, {Path.Combine(D, "y.txt"), Path.Combine(D, "sub"), Path.Combine(D, "x.txt")})
        Raise(F.lstFile, "OnDragDrop", New DragEventArgs(Data, 0, 0, 0, DragDropEffects.Link, DragDropEffects.None))
        Assert.Equal("x.txt|y.txt", Listed(F))
        Assert.Equal(D, F.txtDirN.Text)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAndSecondClickReverses()
        Dim D As String = NewFolder("a.txt", "b.txt", "c.txt")
        ' This leaves a.txt at 1500 bytes, b.txt at 5 bytes (its own name) and c.txt at 0.
        File.WriteAllText(Path.Combine(D, "a.txt"), New String("x"c, 1500))
        File.WriteAllText(Path.Combine(D, "c.txt"), "")
        Dim F As BFR.BFR = Open(D)
        ' Column 2 sorts ascending, and sizes 0, 5 and 1500 give c, b, a.
        Raise(F.lstFile, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal("c.txt|b.txt|a.txt", Listed(F))
        ' A second click on the same column reverses the order.
        Raise(F.lstFile, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal("a.txt|b.txt|c.txt", Listed(F))
        ' Clicking a different column starts ascending again, here by name.
        Raise(F.lstFile, "OnColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal("a.txt|b.txt|c.txt", Listed(F))
        F.Dispose()
    End Sub
End Class
