''' <summary>
''' JOBS 10, 27, 28: the saved file expressions, search/replace expressions and date formats:
''' pick an entry, add one, remove one.
''' </summary>
Public Class ExpressionTests

    <Fact>
    Public Sub FileExpressions()
        Dim F As BFR.BFR = Open()
        ' Index 6 of ComboBox1 holds a stored pattern, and selecting it copies that pattern into
        ' txtRegEx.
        F.ComboBox1.SelectedIndex = 6
        Assert.Equal(".+\.[0-9]+\Z", F.txtRegEx.Text)

        F.txtRegEx.Text = "^x"
        ' While txtNewFile is still blank, cmdNewFile saves nothing and asks for a name.
        Assert.Equal("Enter a name for this File Selection expression.", Answer("OK", Sub() F.cmdNewFile.PerformClick()))
        F.txtNewFile.Text = "Starts x"
        ' Once it has a name, the entry is added and becomes the selection, so txtRegEx keeps
        ' "^x".
        F.cmdNewFile.PerformClick()
        Assert.Equal("Starts x", F.ComboBox1.Text)
        Assert.Equal("^x", F.txtRegEx.Text)

        F.ComboBox1.SelectedIndex = 6
        F.txtRegEx.Text = ""
        F.txtNewFile.Text = "Numeric extension"
        ' An existing name with a blank expression turns cmdNewFile into a delete, which is
        ' confirmed here.
        Assert.Equal("Delete this File Selection expression from the list?", Answer("Yes", Sub() F.cmdNewFile.PerformClick()))
        Assert.Equal(-1, F.ComboBox1.FindStringExact("Numeric extension"))
        ' The list started with 8 entries, so the added one sat at index 8. Removing index 6 moves
        ' it down to 7.
        F.ComboBox1.SelectedIndex = 7
        Assert.Equal("^x", F.txtRegEx.Text)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SearchReplaceExpressions()
        Dim F As BFR.BFR = Open()
        F.TabControl1.SelectedIndex = 12
        F.ComboBox2.SelectedIndex = 9
        Assert.Equal("^(.)\1", F.RegexBox1.Text)
        Assert.Equal("$1", F.RegexBox2.Text)

        F.RegexBox1.Text = "a"
        F.RegexBox2.Text = "b"
        F.txtNewName.Text = "a to b"
        ' Saving under a new name adds the RegexBox1 and RegexBox2 pair and selects it.
        F.cmdSaveName.PerformClick()
        Assert.Equal("a to b", F.ComboBox2.Text)

        F.ComboBox2.SelectedIndex = 9
        F.RegexBox1.Text = ""
        F.RegexBox2.Text = ""
        F.txtNewName.Text = "Trim Duplicate Initial"
        ' With both boxes blank and an existing name, cmdSaveName offers to delete that entry.
        Assert.Equal("Delete this expression from the list?", Answer("Yes", Sub() F.cmdSaveName.PerformClick()))
        Assert.Equal(-1, F.ComboBox2.FindStringExact("Trim Duplicate Initial"))
        ' Of the 15 stored entries, the added one was at index 15. Deleting index 9 shifts it to
        ' 14.
        F.ComboBox2.SelectedIndex = 14
        Assert.Equal("a", F.RegexBox1.Text)
        Assert.Equal("b", F.RegexBox2.Text)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub DateFormatsAddAndRemoveAreKept()
        Dim F As BFR.BFR = Open()
        F.TabControl1.SelectedIndex = 10
        F.ComboBox3.SelectedIndex = 1
        Assert.Equal("yyyyMMdd", F.txtDateFormat.Text)

        F.txtDateFormat.Text = "dd.MM.yy"
        F.cmdSaveDate.PerformClick()
        Assert.Equal("dd.MM.yy", F.ComboBox3.Text)

        ' Picking the entry puts "yyyyMMdd" back in txtDateFormat. Saving a format that is already
        ' listed offers to delete it instead of adding it.
        F.ComboBox3.SelectedIndex = 1
        Assert.Equal("Delete this date format from the list?", Answer("Yes", Sub() F.cmdSaveDate.PerformClick()))
        Assert.Equal(-1, F.ComboBox3.FindStringExact("yyyyMMdd"))
        F.Close()

        ' Reload rereads the saved settings, so the new form must show the removal, with the added
        ' format last.
        BFR.My.MySettings.Default.Reload()
        F = New BFR.BFR()
        F.Show()
        Assert.Equal(-1, F.ComboBox3.FindStringExact("yyyyMMdd"))
        Assert.Equal("dd.MM.yy", F.ComboBox3.Items(F.ComboBox3.Items.Count - 1))

        ' With every format removed, the next start still has formats and accepts drops.
        F.TabControl1.SelectedIndex = 10
        ' Each pass deletes entry 0 until no format is left.
        While F.ComboBox3.Items.Count > 0
            F.ComboBox3.SelectedIndex = 0
            Answer("Yes", Sub() F.cmdSaveDate.PerformClick())
        End While
        F.Close()
        BFR.My.MySettings.Default.Reload()
        F = New BFR.BFR()
        F.Show()
        ' When the saved list is empty, the next start falls back to "yyMMdd" and still accepts
        ' drops on the file list.
        Assert.Equal("yyMMdd", F.txtDateFormat.Text)
        Assert.True(F.lstFile.AllowDrop)
        F.Dispose()
    End Sub
End Class
