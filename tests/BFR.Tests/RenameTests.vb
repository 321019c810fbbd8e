''' <summary>JOBS 29: Execute Rename, with Halt or Continue when a target exists.</summary>
Public Class RenameTests

    ''' <summary>
    ''' Opens a folder of these files with all of them tagged, then builds a Change preview (tab 0)
    ''' from ChangeFrom to ChangeTo.
    ''' </summary>
    Private Function Renamed(ByVal Files() As String, ByVal ChangeFrom As String, ByVal ChangeTo As String) As BFR.BFR
        Dim F As BFR.BFR = Open(NewFolder(Files))
        F.txtChgFr.Text = ChangeFrom
        F.txtChgTo.Text = ChangeTo
        Build(F, 0)
        Return F
    End Function

    <Fact>
    Public Sub RenameMovesFilesAndRefreshes()
        Dim F As BFR.BFR = Renamed({"a.txt", "b.txt"}, "a", "c")
        ' After the rename, the list is reread from disk and the preview is emptied.
        F.cmdRename.PerformClick()
        Assert.Equal("b.txt|c.txt", Listed(F))
        Assert.True(File.Exists(Path.Combine(F.txtDirN.Text, "c.txt")))
        Assert.Equal(0, F.lstRenameFr.Items.Count)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub HaltStopsWithMessageAndClearsPreview()
        Dim F As BFR.BFR = Renamed({"a.txt", "b.txt"}, "b", "a")
        F.chkHalt.Checked = True
        ' With Halt on, b.txt to a.txt clashes with the existing a.txt. The message names the
        ' source file, the preview is cleared and b.txt stays.
        Assert.StartsWith("File Rename Error - File " & Path.Combine(F.txtDirN.Text, "b.txt"), Answer("OK", Sub() F.cmdRename.PerformClick()))
        Assert.Equal("", Preview(F))
        Assert.True(File.Exists(Path.Combine(F.txtDirN.Text, "b.txt")))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ContinueRenamesToFirstFreeNumberedName()
        Dim F As BFR.BFR = Renamed({"a.txt", "b.txt"}, "b", "a")
        ' Without Halt, the clash takes the first free "(n)" name. a.txt is taken, so b.txt
        ' becomes a(1).txt.
        F.cmdRename.PerformClick()
        Assert.Equal("a(1).txt|a.txt", Listed(F))
        F.Dispose()

        ' A name without an extension keeps all of its root.
        F = Renamed({"a", "b"}, "b", "a")
        F.cmdRename.PerformClick()
        Assert.Equal("a|a(1)", Listed(F))
        F.Dispose()

        ' A target already numbered "(n)" counts on from the bare root.
        F = Renamed({"S.jpg", "S(1).jpg", "S(2).jpg", "T.jpg"}, "T", "S(2)")
        ' S(2).jpg is taken. Counting from S, both S(1) and S(2) are taken, so T.jpg becomes
        ' S(3).jpg.
        F.cmdRename.PerformClick()
        Assert.Equal("S(1).jpg|S(2).jpg|S(3).jpg|S.jpg", Listed(F))
        F.Dispose()
    End Sub
End Class
