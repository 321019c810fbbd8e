''' <summary>
''' JOBS 14-26: each rule builds its preview from the selected files, leaves unchanged names
''' out and refuses its own wrong input.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub NothingSelectedOffersToSelectAll()
        Dim F As BFR.BFR = Open(NewFolder("a.txt"))
        F.btnUntagAll.PerformClick()
        F.txtAppFr.Text = "_1"
        F.TabControl1.SelectedIndex = 4
        ' When no file is tagged, Build asks before doing anything, and No builds nothing.
        Assert.Equal("No items selected. Do you want to select all items?", Answer("No", Sub() F.cmdBuild.PerformClick()))
        Assert.Equal("", Preview(F))
        ' Yes tags every file and then builds the preview.
        Answer("Yes", Sub() F.cmdBuild.PerformClick())
        Assert.Equal("a.txt>a_1.txt", Preview(F))
        F.chkRoot.Checked = False
        ' chkExt starts off, so clearing chkRoot leaves the rule nothing to apply to.
        Assert.Equal("The rule must apply to the root, the extension, or both", Build(F, 4))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Change()
        Dim F As BFR.BFR = Open(NewFolder("Photo.jpg", "plain.txt"))
        ' "OT" matches the "ot" in Photo ignoring case. plain.txt has no match and is left out of
        ' the preview.
        F.txtChgFr.Text = "OT"
        F.txtChgTo.Text = "xx"
        Build(F, 0)
        Assert.Equal("Photo.jpg>Phxxo.jpg", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        F.txtChgFr.Text = "JP"
        F.txtChgTo.Text = "pn"
        ' With only chkExt on, "jpg" becomes "png" and the root is untouched.
        Build(F, 0)
        Assert.Equal("Photo.jpg>Photo.png", Preview(F))
        F.txtChgFr.Text = ""
        Assert.Equal("""From"" character string cannot be blank.", Build(F, 0))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Insert()
        Dim F As BFR.BFR = Open(NewFolder("abc.txt"))
        F.txtInsFr.Text = "X"
        F.txtInsTo.Text = "2"
        ' Position 2 inserts before the second character: a, then X, then bc.
        Build(F, 1)
        Assert.Equal("abc.txt>aXbc.txt", Preview(F))
        F.txtInsTo.Text = "4"
        ' Position 4 on a three-letter root is one past its end, so X goes last.
        Build(F, 1)
        Assert.Equal("abc.txt>abcX.txt", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        F.txtInsTo.Text = "1"
        ' With only the extension chosen, the position counts within the extension, so X goes
        ' before its first character.
        Build(F, 1)
        Assert.Equal("abc.txt>abc.Xtxt", Preview(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub InsertRefusesWrongInput()
        Dim F As BFR.BFR = Open(NewFolder("abc.txt"))
        F.txtInsFr.Text = "X"
        Assert.Equal("Please indicate the position at which the characters should be inserted", Build(F, 1))
        F.txtInsFr.Text = ""
        ' The position is still blank here, so blank text is checked before the position.
        Assert.Equal("You must enter some characters to insert", Build(F, 1))
        F.chkExt.Checked = True
        ' Text and position are both blank, yet this message wins, so the root-and-extension check
        ' comes first.
        Assert.Equal("The rule must apply to the root or the extension, not both", Build(F, 1))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Delete()
        Dim F As BFR.BFR = Open(NewFolder("abcdef.jpeg", "ab.txt"))
        F.txtDelFr.Text = "2"
        F.txtDelTo.Text = "3"
        Build(F, 2)
        ' Starting at 2 and taking 3 characters removes bcd from abcdef. ab.txt, whose root is
        ' only two letters, is absent from the preview.
        Assert.Equal("abcdef.jpeg>aef.jpeg", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        F.txtDelTo.Text = "1"
        Build(F, 2)
        ' On extensions, position 2 for 1 character drops the second letter: txt becomes tt and
        ' jpeg becomes jeg. The rows are in name order.
        Assert.Equal("ab.txt>ab.tt|abcdef.jpeg>abcdef.jeg", Preview(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteRefusesWrongInput()
        Dim F As BFR.BFR = Open(NewFolder("abc.txt"))
        ' With both fields blank, the start position is reported first.
        Assert.Equal("Please indicate the character position from which deleting starts.", Build(F, 2))
        F.txtDelFr.Text = "1"
        Assert.Equal("Please indicate the number of characters to delete", Build(F, 2))
        F.chkExt.Checked = True
        ' The count is still blank, so applying to both parts is checked before the count.
        Assert.Equal("The rule must apply to the root or the extension, not both", Build(F, 2))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Replace()
        Dim F As BFR.BFR = Open(NewFolder("abcdef.txt", "ab.txt"))
        F.txtRepFr.Text = "XY"
        F.txtRepTo.Text = "3"
        Build(F, 3)
        ' XY overwrites two characters from position 3, so cd in abcdef becomes XY. ab.txt is
        ' shorter than position 3 and is left out.
        Assert.Equal("abcdef.txt>abXYef.txt", Preview(F))
        F.txtRepTo.Text = "0"
        Assert.Equal("Replacement position must be greater than zero", Build(F, 3))
        F.txtRepFr.Text = ""
        ' The position is still 0 here, so blank text is checked before the position.
        Assert.Equal("Replacement text cannot be blank", Build(F, 3))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Append()
        Dim F As BFR.BFR = Open(NewFolder("a.txt"))
        F.txtAppFr.Text = "_1"
        Build(F, 4)
        ' By default only the root is changed.
        Assert.Equal("a.txt>a_1.txt", Preview(F))
        F.chkExt.Checked = True
        Build(F, 4)
        ' With both boxes checked, _1 lands after the extension.
        Assert.Equal("a.txt>a.txt_1", Preview(F))
        F.txtAppFr.Text = ""
        Assert.Equal("Characters to append cannot be blank", Build(F, 4))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Prepend()
        Dim F As BFR.BFR = Open(NewFolder("a.txt"))
        F.txtPreFr.Text = "x"
        Build(F, 5)
        Assert.Equal("a.txt>xa.txt", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        Build(F, 5)
        ' Prepending to the extension puts x before txt.
        Assert.Equal("a.txt>a.xtxt", Preview(F))
        F.txtPreFr.Text = ""
        Assert.Equal("Characters to prepend cannot be blank", Build(F, 5))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Extend()
        Dim F As BFR.BFR = Open(NewFolder("ab.jp", "abcdef.jp"))
        F.txtExtSize.Text = "4"
        Build(F, 6)
        ' Roots shorter than 4 are padded with the default "_". abcdef is already longer and is
        ' left out.
        Assert.Equal("ab.jp>ab__.jp", Preview(F))
        F.chkExt.Checked = True
        Build(F, 6)
        ' With the extension included, jp also grows to jp__, and abcdef.jp now appears for its
        ' extension alone.
        Assert.Equal("ab.jp>ab__.jp__|abcdef.jp>abcdef.jp__", Preview(F))
        F.txtExtChar.Text = ""
        Assert.Equal("Please indicate the character to use.", Build(F, 6))
        F.txtExtSize.Text = "0"
        ' txtExtChar is still blank, so the size is checked before the character.
        Assert.Equal("Filename size must be greater than zero.", Build(F, 6))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Sequential()
        Dim F As BFR.BFR = Open(NewFolder("b.txt", "a.txt"))
        F.txtSeqStub.Text = "img"
        F.txtSeqStart.Text = "9"
        Build(F, 7)
        ' Files are taken in name order from start 9, step 1 and three digits, giving 009 and then
        ' 010.
        Assert.Equal("a.txt>img009.txt|b.txt>img010.txt", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        F.txtSeqStub.Text = ""
        F.txtSeqExtn.Text = "x"
        Build(F, 7)
        ' With only the extension chosen, the stub x and the number replace the extension and the
        ' root stays.
        Assert.Equal("a.txt>a.x009|b.txt>b.x010", Preview(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SequentialRefusesWrongInput()
        Dim F As BFR.BFR = Open(NewFolder("a.txt", "b.txt"))
        F.txtSeqStart.Text = "999"
        ' Two files from 999 need 999 and 1000. 1000 has four digits, more than the size of three.
        Assert.Equal("These values will create a number (1000) that won't fit in the selected size", Build(F, 7))
        F.txtSeqIncr.Text = "0"
        ' The start is still 999, so the increment is checked before the fit.
        Assert.Equal("Increment index cannot be less than 1!", Build(F, 7))
        F.txtSeqStart.Text = "-1"
        ' The increment is still 0, so the start is checked before the increment.
        Assert.Equal("Start index cannot be negative!", Build(F, 7))
        F.txtSeqSize.Text = "0"
        F.TabControl1.SelectedIndex = 7
        ' A size of zero asks a question instead of refusing, and No builds nothing.
        Assert.StartsWith("A size of zero", Answer("No", Sub() F.cmdBuild.PerformClick()))
        Assert.Equal("", Preview(F))
        F.chkExt.Checked = True
        ' The start is still -1, yet this message wins, so the root-and-extension check runs
        ' first.
        Assert.Equal("Sequential numbering for both root and extension is not suported", Build(F, 7))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Randomize()
        Dim F As BFR.BFR = Open(NewFolder("photo.jpg"))
        F.txtRanRoot.Text = "8"
        Build(F, 8)
        ' Eight characters from the allowed set replace the root, and the extension stays.
        Assert.Matches("^photo\.jpg>[a-z_0-9~$#@!-]{8}\.jpg$", Preview(F))
        F.optRanRoot.Checked = True
        Build(F, 8)
        ' With optRanRoot on, the root comes out five long even though txtRanRoot still says 8.
        Assert.Matches("^photo\.jpg>[a-z_0-9~$#@!-]{5}\.jpg$", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        ' The extension's size is refused, and focus moves to its box.
        Assert.Equal("""Extension"" Size cannot be zero or negative.", Build(F, 8))
        Assert.Same(F.txtRanExtn, F.ActiveControl)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CaseUpperLowerSentenceCapitalise()
        Dim F As BFR.BFR = Open(NewFolder("my hOliday.JPG"))
        F.chkExt.Checked = True
        Build(F, 9)
        ' Upper case is the default. chkExt extends it to the extension, which is already upper
        ' here.
        Assert.Equal("my hOliday.JPG>MY HOLIDAY.JPG", Preview(F))
        F.optCase1.Checked = True
        Build(F, 9)
        ' optCase1 lowers both root and extension.
        Assert.Equal("my hOliday.JPG>my holiday.jpg", Preview(F))
        F.OptCase2.Checked = True
        Build(F, 9)
        ' OptCase2 raises only the first letter of the root and of the extension.
        Assert.Equal("my hOliday.JPG>My holiday.Jpg", Preview(F))
        F.OptCase3.Checked = True
        F.chkExt.Checked = False
        Build(F, 9)
        ' OptCase3 capitalises each word of the root. The extension is no longer chosen and keeps
        ' JPG.
        Assert.Equal("my hOliday.JPG>My Holiday.JPG", Preview(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub DateCreatedAccessedWrittenAndTaken()
        Dim D As String = NewFolder("a.txt")
        File.Copy("taken.jpg", Path.Combine(D, "b.jpg"))
        File.SetLastWriteTime(Path.Combine(D, "a.txt"), #1/2/2020 3:04:05 AM#)
        File.SetLastAccessTime(Path.Combine(D, "a.txt"), #2/3/2019 1:00:00 AM#)
        Dim F As BFR.BFR = Open(D)
        F.txtDateFormat.Text = "yyyyMMdd"
        F.List2.SelectedIndex = 2
        Build(F, 10)
        ' List2 index 2 is Written, so a.txt takes the write date set above. b.jpg follows in the
        ' preview.
        Assert.StartsWith("a.txt>20200102.txt|", Preview(F))
        ' The date rule disables the Apply To group.
        Assert.False(F.grpApply.Enabled)
        F.List2.SelectedIndex = 1
        Build(F, 10)
        Assert.StartsWith("a.txt>20190203.txt", Preview(F))
        F.List2.SelectedIndex = 0
        Build(F, 10)
        ' The expected name is formed from the file's own creation time, read back here.
        Assert.StartsWith("a.txt>" & Format(File.GetCreationTime(Path.Combine(D, "a.txt")), "yyyyMMdd") & ".txt", Preview(F))
        F.List2.SelectedIndex = 3
        F.txtDateFormat.Text = "yyMMdd-HHmmss"
        Build(F, 10)
        ' Taken uses the EXIF date. a.txt is not an image, so its empty date, 0001-01-01 00:00:00,
        ' formats as 010101-000000.
        Assert.Equal("a.txt>010101-000000.txt|b.jpg>210304-050607.jpg", Preview(F))
        F.txtDateFormat.Text = ""
        Assert.Equal("Select a date format from the list or enter a date format in the text box.", Build(F, 10))

        ' Another rule clears the preview and gives Apply To back.
        F.TabControl1.SelectedIndex = 11
        Assert.True(F.grpApply.Enabled)
        Assert.Equal("", Preview(F))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Truncate()
        Dim F As BFR.BFR = Open(NewFolder("holiday.jpeg", "ab.jp"))
        F.txtTruSize.Text = "3"
        F.chkExt.Checked = True
        Build(F, 11)
        ' With both parts chosen, each is cut to 3: holiday becomes hol and jpeg becomes jpe.
        ' ab.jp is already short and is left out.
        Assert.Equal("holiday.jpeg>hol.jpe", Preview(F))
        F.txtTruSize.Text = "0"
        Assert.Equal("Truncate size must be greater than zero.", Build(F, 11))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub RegexReplace()
        Dim F As BFR.BFR = Open(NewFolder("123abc.txt", "abc.txt"))
        F.RegexBox1.Text = "^[0-9]*"
        Build(F, 12)
        ' With RegexBox2 left at its start value, the leading digits are removed. abc.txt comes
        ' out unchanged and is left out.
        Assert.Equal("123abc.txt>abc.txt", Preview(F))
        F.chkRoot.Checked = False
        F.chkExt.Checked = True
        F.RegexBox1.Text = "t$"
        Build(F, 12)
        ' On extensions, t$ drops the final t of each txt.
        Assert.Equal("123abc.txt>123abc.tx|abc.txt>abc.tx", Preview(F))
        F.RegexBox1.Text = "(["
        ' A broken pattern is reported rather than thrown.
        Assert.StartsWith("Error in regular expression", Build(F, 12))
        F.Dispose()
    End Sub
End Class
