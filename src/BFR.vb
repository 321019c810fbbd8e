' Lists the files of one folder, or files dropped onto the list, and renames the selected ones by
' a rule chosen on a tab. List_Refresh and the drag-drop handler fill lstFile. cmdBuild_Click
' reads the selected rows and applies the rule for TabControl1.SelectedIndex, scoped by
' GetCheckState. It writes old and new names into lstRenameFr and lstRenameTo at matching
' positions, and nothing on disk changes until cmdRename_Click walks those two lists and moves
' each file. Saved search/replace patterns, file patterns and date formats are read from
' My.Settings on load and written back on closing.
Imports System.Collections.Specialized
Imports System.Text.RegularExpressions
Imports System.IO

Public Class BFR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the constructor, which attaches it to lstFile, and by lstFile_ColumnClick, which
    ''' changes its SortColumn and Order before re-sorting.
    ''' </summary>
    Dim lvwColumnSorter As ListViewColumnSorter

    Public Sub New()
        InitializeComponent()
        ' The sorter can only be attached after InitializeComponent, because lstFile does not
        ' exist before that call.
        lvwColumnSorter = New ListViewColumnSorter()
        lstFile.ListViewItemSorter = lvwColumnSorter
    End Sub

#Region "Declarations"
    ' Collections for Regex search/replace expressions
    ''' <summary>
    ''' NAMES_0, NAMES_1 and NAMES_2 are parallel: entry i of each belongs to one expression, and
    ''' ComboBox2 lists NAMES_2 in the same order. Every add or removal must touch all three, and
    ''' the combo box, together.
    ''' </summary>
    Private NAMES_0 As StringCollection ' Search expression
    Private NAMES_1 As StringCollection ' Replace expression
    Private NAMES_2 As StringCollection ' Description

    ' Collections for Regex search file expressions
    ''' <summary>
    ''' FILES_0 and FILES_1 are parallel in the same way, and ComboBox1 lists FILES_1 in the same
    ''' order.
    ''' </summary>
    Private FILES_0 As StringCollection ' Search expression
    Private FILES_1 As StringCollection ' Description

    ' Collection of date formats
    Private DATES_0 As StringCollection
#End Region

#Region "Form Load"
    ''' <summary>
    ''' The save and delete buttons change these collections in place during the session, so
    ''' assigning them back here and saving is what carries those edits into the next BFR_Load.
    ''' </summary>
    Private Sub BFR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Save the search and replace expressions
        My.Settings.NAMES_0 = NAMES_0
        My.Settings.NAMES_1 = NAMES_1
        My.Settings.NAMES_2 = NAMES_2

        ' Save the Filename expressions
        My.Settings.FILES_0 = FILES_0
        My.Settings.FILES_1 = FILES_1

        ' Save the date formats
        My.Settings.DATES_0 = DATES_0

        ' Without Save the assignments above would last only for this run.
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Saved lists are read first, and the Init routines fill in defaults only when no saved list
    ''' exists, or for the dates, when it is empty. Each combo box is then filled in collection
    ''' order. The SelectedIndexChanged handlers rely on combo index i matching collection index i.
    ''' </summary>
    Private Sub BFR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loop variables for filling the three combo boxes from their collections.
        Dim S0, S1, S3 As String

        ' Seeds Rnd, which Randomise uses, so the random rule produces different names from one
        ' run to the next.
        Randomize()

        txtCount.Text = lstFile.Items.Count.ToString()
        txtSelected.Text = "0"


        ' The order matters: the date rule maps List2 index 0 to creation time, 1 to last access,
        ' 2 to last write and 3 to the EXIF date taken.
        List2.Items.Add("Created")
        List2.Items.Add("Accessed")
        List2.Items.Add("Written")
        List2.Items.Add("Taken")

        List2.SelectedIndex = 0

        lstFile.View = View.Details
        lstFile.LabelEdit = False
        lstFile.AllowColumnReorder = False
        lstFile.CheckBoxes = False
        lstFile.GridLines = False
        lstFile.Sorting = SortOrder.Ascending

        TabControl1.Multiline = True


        ' Initialise the search and replace expressions
        NAMES_0 = My.Settings.NAMES_0
        NAMES_1 = My.Settings.NAMES_1
        NAMES_2 = My.Settings.NAMES_2

        FILES_0 = My.Settings.FILES_0
        FILES_1 = My.Settings.FILES_1

        ' Initialise the date formats
        DATES_0 = My.Settings.DATES_0

        ' Ensure that the collections are coherent
        NamesInit()
        ' FilesInit and DatesInit follow the same pattern as NamesInit. They must run before the
        ' combo boxes are filled below, so that a first run shows the built-in defaults.
        FilesInit()
        DatesInit()

        ' Initialise the selection List
        For Each S0 In NAMES_2
            ComboBox2.Items.Add(S0)
        Next

        ' Initialise the selection combo box List
        For Each S1 In FILES_1
            ComboBox1.Items.Add(S1)
        Next

        For Each S3 In DATES_0
            ComboBox3.Items.Add(S3)
        Next

        ' DatesInit leaves at least one format in DATES_0, so index 0 exists. Setting it raises
        ' ComboBox3_SelectedIndexChanged, which copies that format into txtDateFormat.
        ComboBox3.SelectedIndex = 0

        ' Needed for lstFile_DragOver and lstFile_DragDrop to receive drops.
        lstFile.AllowDrop = True

    End Sub
#End Region

#Region "List Management Routines"
    Private Sub lstFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFile.SelectedIndexChanged
        ' Keeps the selected-count box in step with every click or keyboard change in the list.
        txtSelected.Text = lstFile.SelectedItems.Count.ToString()
    End Sub
    ''' <summary>
    ''' Selects every row between BeginUpdate and EndUpdate so the list repaints once. Focus makes
    ''' the selection highlight visible.
    ''' </summary>
    Private Sub btnTagAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTagAll.Click
        Dim I As Integer

        lstFile.BeginUpdate()
        For I = 0 To lstFile.Items.Count - 1
            lstFile.Items.Item(I).Selected = True
        Next
        lstFile.EndUpdate()
        lstFile.Focus()

        txtSelected.Text = lstFile.SelectedItems.Count.ToString()
        txtCount.Text = lstFile.Items.Count.ToString()
    End Sub
    Private Sub btnUntagAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUntagAll.Click

        ' Clearing SelectedItems deselects the rows; the rows themselves stay in the list.
        lstFile.SelectedItems.Clear()
        lstFile.Focus()

        txtSelected.Text = lstFile.SelectedItems.Count.ToString()
        txtCount.Text = lstFile.Items.Count.ToString()
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Shows the wait cursor over the list for the duration of the directory scan.
        lstFile.UseWaitCursor = True
        List_Refresh()
        lstFile.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Rebuilds lstFile from the folder in txtDirN. With chkRegEx checked, every file is listed and
    ''' kept only if its name matches txtRegEx, ignoring case. IgnorePatternWhitespace also makes
    ''' unescaped spaces in the pattern ignored, so "a b" matches "ab". Otherwise txtFile is passed
    ''' to Directory.GetFiles as a wildcard such as "*.jpg". Hidden and system files are skipped in
    ''' both modes, and the counters are refreshed at the end.
    ''' </summary>
    Private Sub List_Refresh()
        Dim FI As FileInfo
        ' Four cells per row, one per column: name, creation time, size and folder.
        Dim FS(3) As String
        Dim F, P As String
        Dim Found As Boolean
        Dim D As Regex

        lstFile.Items.Clear()

        lstFile.BeginUpdate()

        lstFile.Items.Clear()
        If chkRegEx.Checked Then
            Try
                ' Any exception in this Try block leads to the regular-expression message below.
                ' That covers an invalid pattern as well as anything thrown while reading the
                ' folder.
                D = New Regex(txtRegEx.Text, RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace)
                For Each F In Directory.GetFiles(txtDirN.Text, "*.*")
                    FI = New FileInfo(F)
                    ' Each And yields the flag's value or 0, so the Or is zero only when neither
                    ' bit is set. A file marked Hidden gives Hidden Or 0, which is non-zero, and
                    ' is skipped.
                    If ((FI.Attributes And FileAttributes.Hidden) Or (FI.Attributes And FileAttributes.System)) = 0 Then
                        Found = D.IsMatch(FI.Name)
                        If Found Then
                            FS(0) = FI.Name
                            ' "G" is the general date/time pattern of the current culture: short
                            ' date followed by long time.
                            FS(1) = Format(FI.CreationTime, "G")
                            ' Groups thousands with commas, for example 1234567 becomes
                            ' "1,234,567". The final 0 in the pattern makes an empty file show "0"
                            ' rather than nothing.
                            FS(2) = Format(FI.Length, "###,###,###,##0")
                            FS(3) = FI.DirectoryName
                            lstFile.Items.Add(New ListViewItem(FS))
                        End If
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("Error in regular expression. Please review and adjust, or use wildcard matching", "Regular Expression Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                ' BeginUpdate was called above, so EndUpdate must run before returning or the list
                ' would stay frozen without repainting.
                lstFile.EndUpdate()
                Return
            End Try
        Else
            Try
                ' Here the pattern goes to the file system, so wildcard rules apply instead of
                ' regex rules. This branch does not fill FS(3), the folder column.
                For Each P In Directory.GetFiles(txtDirN.Text, txtFile.Text)
                    FI = New FileInfo(P)
                    If ((FI.Attributes And FileAttributes.Hidden) Or (FI.Attributes And FileAttributes.System)) = 0 Then
                        FS(0) = FI.Name
                        FS(1) = Format(FI.CreationTime, "G")
                        FS(2) = Format(FI.Length, "###,###,###,##0")
                        lstFile.Items.Add(New ListViewItem(FS))
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, "File List Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                lstFile.EndUpdate()
                Return
            End Try
        End If
        ' Gives the list focus before painting resumes so any selection shows highlighted.
        lstFile.Focus()
        lstFile.EndUpdate()
        txtSelected.Text = lstFile.SelectedItems.Count.ToString()
        txtCount.Text = lstFile.Items.Count.ToString()
    End Sub
#End Region

#Region "Rename Processing"
    ''' <summary>
    ''' Builds a preview of new names without touching any file. Each rule branch reads the name in
    ''' column 0 of each selected row and splits it into root and extension, where the extension
    ''' keeps its dot. It then builds a new full name in St. A pair is added to lstRenameFr and
    ''' lstRenameTo only when the new name differs from the old one. Sequential numbering adds every
    ''' row. Early exits on bad input leave the preview empty, because it is cleared before the rule
    ''' runs.
    ''' </summary>
    Private Sub cmdBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuild.Click
        Dim I, K, Ja, CS, SUM As Integer
        Dim NM, FN, St, Se As String
        Dim SQ As Integer
        Dim EN As Long
        Dim Sz, Folder, SP, PC As String
        Dim Rt As Integer
        Dim DT As DateTime
        Dim X As Integer
        Dim CapX As String
        Dim EXIF As EXIFData

        ' -1 means neither Root nor Extension is ticked, so no rule has anything to act on.
        If GetCheckState() = -1 Then
            MessageBox.Show("The rule must apply to the root, the extension, or both")
            Exit Sub
        End If

        If lstFile.SelectedItems.Count < 1 Then
            ' MessageBox.Show returns a DialogResult, stored in the integer K and compared with
            ' Yes.
            K = MessageBox.Show(Me, "No items selected. Do you want to select all items?", "Item Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
            If K <> DialogResult.Yes Then Return
            lstFile.BeginUpdate()
            For I = 0 To lstFile.Items.Count - 1
                lstFile.Items.Item(I).Selected = True
            Next
            lstFile.EndUpdate()
        End If

        ' Cleared before any rule validation, so a rejected input can never leave a stale preview
        ' for cmdRename_Click to act on.
        lstRenameFr.Items.Clear()
        lstRenameTo.Items.Clear()

        ' Apply the Rule changes
        ' Detect which rule is selected


        If TabControl1.SelectedIndex = 0 Then
            ' User selected the Change Rule

            If txtChgFr.Text = "" Then
                St = """From"" character string cannot be blank."
                MessageBox.Show(Me, St, "Change Rule Arguments", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                txtChgFr.Select()
                Exit Sub
            End If

            For I = 0 To lstFile.SelectedItems.Count - 1

                ' Column 0 holds the bare file name; the folder comes later from txtDirN when
                ' renaming.
                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                ' For "a.b.txt" the root is "a.b" and the extension ".txt". With no dot, the
                ' extension is "" and the root is the whole name.
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)
                Select Case GetCheckState()

                    Case 0 ' Root only
                        ' OptChange replaces only the first case-insensitive match in the root;
                        ' the extension is then put back unchanged.
                        St = OptChange(St)
                        If Not Se = "" Then
                            St = St & Se
                        End If

                    Case 1 ' Extension only
                        If Not Se = "" Then
                            ' Substring(1) drops the dot so the match is made on the extension's
                            ' letters only, and the dot is restored on the next line. With From
                            ' "t" and To "x", ".txt" becomes "name.xxt".
                            Se = OptChange(Se.Substring(1))
                            St = St & "." & Se
                        End If

                    Case 2 ' Root and Extension
                        ' The whole name, dot included, is searched, so a match may span the root
                        ' and the extension.
                        St = OptChange(FN)
                End Select


                ' If no change, don't display
                If St <> Se And St <> FN Then
                    ' Reached only when a rule changed the name. A file without the searched text,
                    ' or a file without an extension under an extension-only rule, keeps St equal
                    ' to FN and is left out.
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If

            Next
            ' end of Change Rule

        ElseIf TabControl1.SelectedIndex = 1 Then
            ' Insert Characters Rule was selected

            ' Insert characters at specific location - blank start permitted
            ' Insert position must be greater than 0

            ' Cannot permit both root and extension
            If GetCheckState() = 2 Then
                MessageBox.Show(Me, "The rule must apply to the root or the extension, not both", "Insert Rule Arguments", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                Exit Sub
            End If

            If txtInsFr.Text = "" Then

                PopMessage("You must enter some characters to insert", "Insert Rule Argument Error")
                txtInsFr.Select()
                Exit Sub
            End If
            ' Val returns 0 for empty or non-numeric text, so "abc" is rejected here just like an
            ' empty box.
            If Val(txtInsTo.Text) = 0 Then
                PopMessage("Please indicate the position at which the characters should be inserted", "Insert Rule Argument Error")

                txtInsTo.Select()
                Exit Sub
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            ' Insert position is 1-based: 1 puts the text before the first character.
            Ja = Val(txtInsTo.Text)

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                ' root
                If chkRoot.Checked Then
                    ' Ja - 1 characters are kept before the insert. Root "photo" with "X" at 3
                    ' gives "ph" & "X" & "oto" = "phXoto". Position 6 appends, giving "photoX".
                    ' Any larger position leaves the root unchanged.
                    If Len(St) >= Ja - 1 Then
                        St = St.Substring(0, Ja - 1) & txtInsFr.Text & St.Substring(Ja - 1)
                    End If
                    If Not Se = "" Then
                        St = St & Se
                    End If
                End If
                ' extension
                If chkExt.Checked Then
                    ' The extension string starts with its dot, so Substring(0, Ja) keeps the dot
                    ' plus Ja - 1 letters. ".jpg" with "X" at 1 gives ".Xjpg", and at 4 gives
                    ' ".jpgX".
                    If Len(Se) >= Ja Then
                        Se = Se.Substring(0, Ja) & txtInsFr.Text & Se.Substring(Ja)
                    End If

                    ' In the extension-only case St still holds the bare root, so the changed
                    ' extension is appended to it here.
                    If Not Se = "" Then
                        St = St & Se
                    End If
                End If

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If
            Next


            ' end of Insert Character Rule

        ElseIf TabControl1.SelectedIndex = 2 Then

            If GetCheckState() = 2 Then
                PopMessage("The rule must apply to the root or the extension, not both", "Delete Rule Argument Error")
                Exit Sub
            End If
            If Val(txtDelFr.Text) = 0 Then

                PopMessage("Please indicate the character position from which deleting starts.", "Delete Rule Argument Error")
                txtDelFr.Select()
                Exit Sub

            End If
            If Val(txtDelTo.Text) = 0 Then
                PopMessage("Please indicate the number of characters to delete", "Delete Rule Argument Error")
                txtDelTo.Select()
                Exit Sub
            End If

            ' Converted to a 0-based start for the root. Start 2, count 3 on "abcdef" gives Ja = 1
            ' and K = 3, so "a" & "ef" = "aef".
            Ja = Val(txtDelFr.Text) - 1
            K = Val(txtDelTo.Text)

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                ' root filename
                If chkRoot.Checked Then
                    ' The root must be long enough to hold the whole range and longer than the
                    ' count. Roots that fail either test are left unchanged.
                    If Len(St) >= K + Ja And Len(St) > K Then
                        St = St.Substring(0, Ja) & St.Substring(Ja + K)
                    End If

                    If Not Se = "" Then
                        St = St & Se
                    End If
                End If
                ' extension
                If chkExt.Checked Then
                    ' For the extension the 1-based start is used as is, because offset 0 is the
                    ' dot. On ".jpeg", start 2 and count 1 give ".j" & "eg" = ".jeg".
                    Ja = Val(txtDelFr.Text)
                    If Len(Se) >= K + Ja And Len(Se) > K Then
                        Se = Se.Substring(0, Ja) & Se.Substring(Ja + K)
                    End If
                    If Not Se = "" Then
                        St = St & Se
                    End If
                End If
                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If
            Next

            ' end of Delete Character Rule

        ElseIf TabControl1.SelectedIndex = 3 Then
            ' user selected the Replace Character Rule
            If txtRepFr.Text = "" Then
                PopMessage("Replacement text cannot be blank", "Replace Rule Argument Error")
                txtRepFr.Select()
                Exit Sub

            End If
            If Val(txtRepTo.Text) = 0 Then
                PopMessage("Replacement position must be greater than zero", "Replace Rule Argument Error")
                txtRepTo.Select()
                Exit Sub
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()
            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                Select Case GetCheckState()

                    Case 0 ' root replace
                        ' OptReplace overwrites characters at a position rather than searching;
                        ' see that function for the worked example.
                        St = OptReplace(St)
                        If Not Se = "" Then
                            St = St & Se
                        End If

                    Case 1 ' Extension replace
                        If Not Se = "" Then
                            ' As in the change rule, the dot is removed before the overwrite and
                            ' added back here, so positions count from the first letter of the
                            ' extension.
                            St = St & "." & OptReplace(Se.Substring(1))
                        End If

                    Case 2 ' Root and Extension
                        St = OptReplace(FN)

                End Select

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If

            Next
            ' end of Replace Rule

        ElseIf TabControl1.SelectedIndex = 4 Then
            ' user selected the append character rule

            'Cannot use blank string
            If txtAppFr.Text = "" Then

                PopMessage("Characters to append cannot be blank", "Append Rule Argument Error")
                txtAppFr.Select()
                Exit Sub
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                Select Case GetCheckState()

                    Case 0 ' Root Only
                        ' "photo.jpg" with "_1" becomes "photo_1.jpg".
                        St = St & txtAppFr.Text

                        If Not Se = "" Then
                            St = St & Se
                        End If


                    Case 1 ' Extension Only
                        If Not Se = "" Then
                            ' "photo.jpg" becomes "photo.jpg_1". A file with no extension keeps St
                            ' as its root, which equals FN, so it is not listed.
                            Se = Se & txtAppFr.Text
                            St = St & Se
                        End If

                    Case 2 ' Root and extension
                        ' Appending to the whole name gives the same result as the extension-only
                        ' case, "photo.jpg_1", except that names without an extension are changed
                        ' too.
                        St = FN & txtAppFr.Text

                End Select

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If

            Next
            ' end of Append Character Rule

        ElseIf TabControl1.SelectedIndex = 5 Then
            ' user selected the prepend character rule

            'Cannot use blank string
            If txtPreFr.Text = "" Then
                PopMessage("Characters to prepend cannot be blank", "Prepen Rule Argument Error")
                txtPreFr.Select()
                Exit Sub
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                Select Case GetCheckState()

                    Case 0 ' Root Only
                        ' "photo.jpg" with "X_" becomes "X_photo.jpg".
                        St = txtPreFr.Text & St

                        If Not Se = "" Then
                            St = St & Se
                        End If


                    Case 1 ' Extension Only
                        If Not Se = "" Then

                            ' The text goes between the dot and the extension letters: "photo.jpg"
                            ' becomes "photo.X_jpg".
                            St = St & "." & txtPreFr.Text & Se.Substring(1)
                        End If

                    Case 2 ' Root and extension
                        ' Prepending to the whole name gives "X_photo.jpg", the same as the
                        ' root-only result.
                        St = txtPreFr.Text & FN

                End Select

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If

            Next
            ' end of Prepend Character Rule

        ElseIf TabControl1.SelectedIndex = 6 Then
            ' User selected the Extend Rule

            K = Val(txtExtSize.Text)
            ' var used for root size minimum length

            If K < 1 Then
                ' K is the target length; it must be at least 1 for padding to mean anything.
                PopMessage("Filename size must be greater than zero.", "Extend Rule Argument Error")
                txtExtSize.Select()
                Exit Sub
            End If

            If txtExtChar.Text = "" Then
                PopMessage("Please indicate the character to use.", "Extend Rule Argument Error")
                txtExtChar.Select()
                Exit Sub
            End If


            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            ' Pad the filenames
            ' Names or extensions, or both, will be padded to the given length
            ' If the filename is longer than the given length, it is left unchanged

            PC = txtExtChar.Text(0)
            ' Only the first character of txtExtChar is used as the pad character. Ja holds the
            ' scope so it is not recomputed for every file.
            Ja = GetCheckState()

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                If Ja = 0 Or Ja = 2 Then
                    ' Only shorter roots grow. With K = 8 and "_", "photo" becomes "photo___", and
                    ' roots of 8 or more characters stay as they are.
                    If Len(St) < K Then
                        St = St.PadRight(K, PC)
                    End If
                End If

                If Ja = 1 Or Ja = 2 Then
                    ' Pad the extension to the given size, if subject to padding
                    If Se = "" Then Se = "."
                    ' K + 1 counts the dot, so the extension letters reach K. ".jpg" with K = 5
                    ' becomes ".jpg__". A name without an extension first gets "." above, so
                    ' "readme" with K = 3 becomes "readme.___".
                    If Len(Se) < K + 1 Then Se = Se.PadRight(K + 1, PC)

                End If

                ' Root and extension are rejoined in every scope, so unchanged parts come back as
                ' they were.
                St = St & Se

                ' If no change, don't display
                If St <> Se And St <> FN Then

                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)

                End If

            Next

        ElseIf TabControl1.SelectedIndex = 7 Then

            ' User selected the sequential rule
            ' Now assign the parameters
            ' Sequentialise from a given number and incrementing by a given value
            SQ = Val(txtSeqStart.Text)
            ' Val yields Double values, which are stored in these integer variables.
            CS = Val(txtSeqIncr.Text)

            ' Sequentialise with a minimum of a given number of digits
            ' Pad with zeroes if higher order number is less digits

            SUM = Val(txtSeqSize.Text)

            ' Only one part of a name can carry the number.
            If GetCheckState() = 2 Then
                PopMessage("Sequential numbering for both root and extension is not suported", "Sequential  Rule Argument Error")
                Exit Sub
            End If

            ' Without padding, 10 sorts before 9 in a plain text sort, which is why the user is
            ' asked to confirm.
            If SUM = 0 Then
                If MsgBox("A size of zero will create file names that may not sort in the sequence you expect.  Ok to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            If SQ < 0 Then
                PopMessage("Start index cannot be negative!", "Sequential Rule Argument Error")
                txtSeqStart.Select()
                Exit Sub
            End If
            If CS < 1 Then
                PopMessage("Increment index cannot be less than 1!", "Sequential Rule Argument Error")
                txtSeqIncr.Select()
                Exit Sub
            End If
            If SUM < 0 Then
                PopMessage("Size cannot be negative!", "Sequential Rule Argument Error")
                txtSeqSize.Select()
                Exit Sub
            End If

            ' EN is first the last number that will be issued. Start 1, increment 2 and 5 files
            ' give 1 + 4 * 2 = 9.
            EN = SQ + (lstFile.SelectedItems.Count - 1) * CS
            ' Str puts a leading space before a non-negative number, hence the + 1. With EN = 100
            ' and size 2, Str gives " 100", length 4, which is more than 3, so the input is
            ' rejected.
            If Str(EN).Length > SUM + 1 And SUM <> 0 Then

                MsgBox("These values will create a number (" & Trim(Str(EN)) & ") that won't fit in the selected size", MsgBoxStyle.Exclamation)

                txtSeqStart.Select()
                Exit Sub
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            EN = SQ
            ' EN will be incremented and used as a sequence number

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                Select Case GetCheckState()

                    Case 0 ' Sequentialise root
                        NM = Se

                        ' Size 3 gives the format "000", so Format(7, "000") yields "007".
                        Sz = "".PadRight(SUM, "0")

                        ' A non-empty txtSeqExtn replaces the original extension; the user enters
                        ' it without the dot.
                        If txtSeqExtn.Text <> "" Then NM = "." & txtSeqExtn.Text


                        If SUM > 0 Then
                            ' Stub "img", size 3, number 7 and extension ".jpg" give "img007.jpg".
                            ' The original root is discarded entirely.
                            St = txtSeqStub.Text & Format(EN, Sz) & NM
                        Else
                            ' A size of zero means no padding
                            St = txtSeqStub.Text & Trim(Str(EN)) & NM
                        End If

                    Case 1 ' Sequentialise Extension
                        ' Here the root is kept unless a stub is given. txtSeqExtn becomes a
                        ' prefix of the number after the dot, so "photo" with prefix "r" and size
                        ' 3 gives "photo.r007".
                        NM = St

                        If txtSeqStub.Text <> "" Then NM = txtSeqStub.Text

                        If SUM > 0 Then
                            Sz = "".PadRight(SUM, "0")
                            St = NM & "." & txtSeqExtn.Text & Format(EN, Sz)
                        Else
                            St = NM & "." & txtSeqExtn.Text & Trim(Str(EN))
                        End If
                End Select
                ' Unlike the other rules, every selected row is added, even when the new name
                ' equals the old one, and EN advances once per row. Numbers therefore follow the
                ' order in which SelectedItems returns the rows.
                lstRenameFr.Items.Add(FN)
                lstRenameTo.Items.Add(St)
                EN = EN + CS
            Next
        ElseIf TabControl1.SelectedIndex = 8 Then
            ' User selected the random character rule

            Rt = GetCheckState()

            ' Size boxes are checked only for the parts being randomised. When the keep-length
            ' option is ticked, the original lengths are used, so the boxes are not checked.
            If Rt = 0 Or Rt = 2 Then
                'Convert Rootsize to integer
                If Val(txtRanRoot.Text) < 1 And optRanRoot.Checked = False Then
                    St = """Root"" Size cannot be zero or negative."
                    PopMessage(St, "Random Rule Argument Error")
                    txtRanRoot.Select()
                    Exit Sub
                End If
            End If
            If Rt = 1 Or Rt = 2 Then

                If Val(txtRanExtn.Text) < 1 And optRanExtn.Checked = False Then
                    St = """Extension"" Size cannot be zero or negative."
                    PopMessage(St, "Random Rule Argument Error")
                    txtRanExtn.Select()
                    Exit Sub
                End If
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                Select Case Rt

                    Case 0 ' Randomise root

                        K = Val(txtRanRoot.Text)
                        ' With keep-length ticked the new root has as many characters as the old
                        ' one, for example 5 for "photo".
                        If optRanRoot.Checked = True Then K = St.Length

                        St = Randomise(K)
                        If Not Se = "" Then St = St & Se
                    Case 1 ' Randomise Extension

                        K = Val(txtRanExtn.Text)
                        ' Length - 1 leaves out the dot: ".jpeg" gets 4 random characters. A name
                        ' without an extension gives -1, so nothing is added and the name stays
                        ' unchanged.
                        If optRanExtn.Checked = True Then K = Se.Length - 1
                        If K > 0 Then
                            Se = Randomise(K)
                            St = St & "." & Se
                        End If
                    Case 2 ' Randomise all
                        K = Val(txtRanRoot.Text)
                        If optRanRoot.Checked = True Then K = St.Length

                        St = Randomise(K)
                        K = Val(txtRanExtn.Text)
                        ' In the both-parts case the extension is rebuilt from scratch. When K is
                        ' 0 or less, the new name gets no extension at all.
                        If optRanExtn.Checked = True Then K = Se.Length - 1
                        Se = ""
                        If K > 0 Then
                            Se = Randomise(K)
                        End If
                        If Not Se = "" Then
                            St = St & "." & Se
                        End If

                End Select

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If
            Next

        ElseIf TabControl1.SelectedIndex = 9 Then
            ' Change character case rule

            SUM = GetCheckState()
            ' SUM is reused here to hold the scope from GetCheckState.
            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            For I = 0 To lstFile.SelectedItems.Count - 1
                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                ' changing the root as selected
                If SUM = 0 Or SUM = 2 Then
                    ' optCase0 gives upper case and optCase1 lower case. OptCase2 uppercases only
                    ' the first letter and lowercases the rest. The last branch capitalises each
                    ' letter that follows a space.
                    If optCase0.Checked Then
                        St = St.ToUpper
                    ElseIf optCase1.Checked Then
                        St = St.ToLower
                    ElseIf OptCase2.Checked Then
                        St = St.Substring(0, 1).ToUpper & St.Substring(1).ToLower
                    Else
                        ' Capitalise first letters of words
                        ' Set first letter to upper case
                        CapX = St.Substring(0, 1).ToUpper
                        ' Builds the result one character at a time from position 1, looking at
                        ' the character before each one. "my holiday PIC" becomes "My Holiday
                        ' Pic".
                        For X = 1 To Len(St) - 1
                            ' Was previous letter a space?
                            If St.Substring(X - 1, 1) = " " Then
                                ' yes, so make upper case
                                CapX = CapX & St.Substring(X, 1).ToUpper
                            Else
                                CapX = CapX & St.Substring(X, 1).ToLower
                            End If
                        Next
                        St = CapX
                    End If
                End If
                ' Changing the extension as selected
                If SUM = 1 Or SUM = 2 Then
                    If Not Se = "" Then

                        If optCase0.Checked Then
                            Se = Se.ToUpper
                        ElseIf optCase1.Checked Then
                            Se = Se.ToLower
                        ElseIf OptCase2.Checked Then
                            ' The extension begins with its dot, so the first two characters are
                            ' uppercased to reach its first letter: ".JPEG" becomes ".Jpeg".
                            SP = Se.Substring(0, 2).ToUpper()
                            If Se.Length > 2 Then
                                SP = SP & Se.Substring(2).ToLower
                            End If
                            Se = SP
                        Else
                            ' Capitalise first letters of words
                            ' Set first letter to upper case
                            SP = Se.Substring(0, 1).ToUpper
                            ' The first character here is the dot, so the letter after it follows
                            ' a non-space and is lowercased: ".JPG" becomes ".jpg" under this
                            ' option.
                            For X = 1 To Len(Se) - 1
                                ' Was previous letter a space?
                                If Se.Substring(X - 1, 1) = " " Then
                                    ' yes, so make upper case
                                    SP = SP & Se.Substring(X, 1).ToUpper
                                Else
                                    SP = SP & Se.Substring(X, 1).ToLower
                                End If
                            Next
                            Se = SP
                        End If

                    End If
                End If
                ' Set up the new filename
                If Not Se = "" Then
                    ' Rejoins the extension, changed or not, to the root.
                    St = St & Se
                End If


                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If
            Next


        ElseIf TabControl1.SelectedIndex = 10 Then
            ' The date rule was selected


            ' Set the date format
            If txtDateFormat.Text = "" Then
                MsgBox("Select a date format from the list or enter a date format in the text box.")
                Exit Sub
            End If


            ' The date replaces the whole root whatever the scope boxes say, so Apply To is
            ' disabled while this rule is in use.
            grpApply.Enabled = False


            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            Folder = txtDirN.Text
            ' Remove a doubled backslash from the path
            EN = Folder.IndexOf("\\")
            ' VB strings do not treat backslash as an escape, so this looks for two backslashes in
            ' a row. "D:\Pics\\Trip" becomes "D:\Pics\Trip". Only the first pair is handled, and a
            ' pair at index 0, as in a UNC path, is left alone.
            If EN > 0 Then
                Folder = Folder.Substring(0, EN) & Folder.Substring(EN + 1)
            End If


            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                ' Full path of the file, needed to read its timestamps.
                SP = System.IO.Path.Combine(Folder, FN)

                ' Now get the appropriate date - created, accessed, written or taken
                If List2.SelectedIndex = 0 Then
                    ' The date source follows List2's item order set in BFR_Load.
                    DT = System.IO.File.GetCreationTime(SP)
                ElseIf List2.SelectedIndex = 1 Then
                    DT = System.IO.File.GetLastAccessTime(SP)
                ElseIf List2.SelectedIndex = 2 Then
                    DT = System.IO.File.GetLastWriteTime(SP)
                ElseIf List2.SelectedIndex = 3 Then
                    ' EXIFData is built from the file path, and only its DateTaken is used here.
                    EXIF = New EXIFData(SP)
                    DT = EXIF.DateTaken
                End If

                ' Format the date whichever date type was selected
                St = Format(DT, txtDateFormat.Text) & Se

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    ' Files sharing the same timestamp get the same new name. cmdRename_Click then
                    ' meets the clash and either halts or numbers the name through UpName.
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If
            Next


        ElseIf TabControl1.SelectedIndex = 11 Then
            ' User selected the truncate rule

            ' Truncate characters from end of filename
            K = Val(txtTruSize.Text)

            ' Truncation keeps the first K characters, so K must be at least 1.
            If K < 1 Then
                PopMessage("Truncate size must be greater than zero.", "Truncate Rule Argument Error")
                txtTruSize.Select()
                Exit Sub
            End If

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            Ja = GetCheckState()

            For I = 0 To lstFile.SelectedItems.Count - 1

                FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                St = System.IO.Path.GetFileNameWithoutExtension(FN)
                Se = System.IO.Path.GetExtension(FN)

                If Ja = 0 Or Ja = 2 Then
                    ' "photograph" with K = 5 becomes "photo"; roots of K characters or fewer are
                    ' left as they are.
                    If Len(St) > K Then
                        St = St.Substring(0, K)
                    End If
                End If

                If Ja = 1 Or Ja = 2 Then
                    ' K + 1 counts the dot: with K = 3, ".jpeg" becomes ".jpe", while ".jpg" is
                    ' unchanged.
                    If Len(Se) > K + 1 Then
                        Se = Se.Substring(0, K + 1)
                    End If
                End If

                St = St & Se

                ' If no change, don't display
                If St <> Se And St <> FN Then
                    lstRenameFr.Items.Add(FN)
                    lstRenameTo.Items.Add(St)
                End If
            Next


        ElseIf TabControl1.SelectedIndex = 12 Then
            ' User selected the regex rule
            ' Apply the selected search/replace

            lstRenameFr.Items.Clear()
            lstRenameTo.Items.Clear()

            ' Scope -1 cannot reach this point because of the check at the top of the method.
            Ja = GetCheckState()

            Try
                For I = 0 To lstFile.SelectedItems.Count - 1

                    FN = lstFile.SelectedItems.Item(I).SubItems(0).Text
                    St = Path.GetFileNameWithoutExtension(FN)
                    Se = Path.GetExtension(FN)


                    ' Do the replacement
                    If Ja = 0 Then St = Regex.Replace(St, RegexBox1.Text, RegexBox2.Text)
                    ' The extension is matched with its dot, so a pattern such as "^\.jpg$" fits
                    ' ".jpg". In the both-parts case the whole name is matched and Se is emptied
                    ' so it is not appended a second time.
                    If Ja = 1 Then Se = Regex.Replace(Se, RegexBox1.Text, RegexBox2.Text)
                    If Ja = 2 Then
                        St = FN
                        Se = ""
                        St = Regex.Replace(St, RegexBox1.Text, RegexBox2.Text)
                    End If

                    St = St & Se

                    ' If no change, don't display
                    If St <> Se And St <> FN Then
                        lstRenameFr.Items.Add(FN)
                        lstRenameTo.Items.Add(St)
                    End If
                Next
            Catch ex As ArgumentException
                ' The static Regex.Replace parses the pattern on each call, so an invalid pattern
                ' fails on the first file and the preview stays empty.
                MessageBox.Show("Error in regular expression. Please review and adjust", "Regular Expression Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clears the preview so names built under one rule cannot be applied after the user switches
    ''' to another.
    ''' </summary>
    Private Sub SelectRule(ByVal ctrl As String)
        lstRenameFr.Items.Clear()
        lstRenameTo.Items.Clear()

    End Sub
    ''' <summary>
    ''' Picking another rule clears the preview and enables Apply To, which the date rule disables.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Runs on every tab change, before any new preview is built.
        SelectRule(TabControl1.SelectedTab.Name)
        grpApply.Enabled = True
    End Sub
    ''' <summary>
    ''' cmdBuild_Click uses the result both to reject settings and as the case selector in each
    ''' rule; the insert, delete and sequential rules refuse scope 2.
    ''' </summary>
    Private Function GetCheckState() As Integer
        'returns 0 for root only
        'returns 1 for extension only
        'returns 2 for both root and extension
        'returns -1 if neither selected

        If chkRoot.Checked And Not chkExt.Checked Then
            GetCheckState = 0
        ElseIf Not chkRoot.Checked And chkExt.Checked Then
            GetCheckState = 1
        ElseIf chkRoot.Checked And chkExt.Checked Then
            GetCheckState = 2

        ElseIf Not chkRoot.Checked And Not chkExt.Checked Then
            GetCheckState = -1
        End If
    End Function
    ''' <summary>
    ''' Replaces the first occurrence of txtChgFr in F with txtChgTo, ignoring case in the search
    ''' but keeping the case of the rest of F. Returns F unchanged when there is no match.
    ''' </summary>
    Private Function OptChange(ByVal F As String) As String
        Dim K As Integer
        Dim S As String
        S = F
        ' Uppercasing both strings before a binary compare makes the search case-insensitive.
        ' InStr returns a 1-based position, or 0 when the text is not found.
        K = InStr(F.ToUpper(), txtChgFr.Text.ToUpper(), CompareMethod.Binary)
        If K <> 0 Then
            S = F.Substring(0, K - 1) & txtChgTo.Text
            ' K becomes the 1-based position of the last matched character, which is also the
            ' 0-based index of the character after the match. With "MyPhoto", From "photo" and To
            ' "pic": K = 3, S = "My" & "pic", then K = 3 + 4 = 7.
            K = K + (txtChgFr.Text.Length - 1)
            ' When the match ends the string, as in the example (7 = length 7), Substring(7) adds
            ' "" and the result is "Mypic".
            If K <= F.Length Then
                S = S & F.Substring(K)
            End If
        End If
        Return S
    End Function
    ''' <summary>
    ''' Overwrites characters in F starting at the 1-based position in txtRepTo with the text of
    ''' txtRepFr. The length of F does not change.
    ''' </summary>
    Private Function OptReplace(ByVal F As String) As String
        Dim S As String
        Dim K, L As Integer

        S = F

        K = Val(txtRepTo.Text)
        L = txtRepFr.Text.Length

        ' The new text must fit inside F. "abcdef", position 2 and "XY" pass the test because 2 +
        ' 2 - 1 = 3 is no more than 6, and the result is "aXYdef". Text that would run past the
        ' end leaves F unchanged.
        If K + L - 1 <= F.Length Then
            Mid(S, K, L) = txtRepFr.Text
        End If

        Return S
    End Function
    ''' <summary>
    ''' Each character is drawn from the 43 characters in RA. Int(Rnd() * RA.Length) lies from 0 to
    ''' 42 because Rnd returns values below 1. Results are not compared with each other, so two files
    ''' can get the same name; cmdRename then meets that clash like any other failed move.
    ''' </summary>
    Private Function Randomise(ByVal L As Integer) As String
        Static RA As String = "abcdefghijklmnopqrstuvwxyz_0123456789~-$#@!"
        Dim I As Integer
        Dim S As String

        ' A size of 0 or less gives an empty string, which the random rule relies on to drop an
        ' extension.
        If L < 1 Then
            Return ""
        End If
        S = ""
        For I = 1 To L
            S = S & RA.Substring(Int(Rnd() * RA.Length), 1)
        Next
        Return S
    End Function
    ''' <summary>
    ''' T is the message text and S the caption.
    ''' </summary>
    Private Sub PopMessage(ByVal T As String, ByVal S As String)
        MessageBox.Show(Me, T, S, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
    End Sub
#End Region

#Region "Form Actions"
    ''' <summary>
    ''' When keep-length is ticked, cmdBuild_Click ignores the size box, so it is greyed out.
    ''' </summary>
    Private Sub optRanRoot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRanRoot.CheckedChanged

        If optRanRoot.Checked = True Then
            txtRanRoot.Enabled = False
        Else
            txtRanRoot.Enabled = True
        End If

    End Sub
    Private Sub optRanExtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRanExtn.CheckedChanged
        If optRanExtn.Checked = True Then
            txtRanExtn.Enabled = False
        Else
            txtRanExtn.Enabled = True
        End If
    End Sub
    Private Sub cmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.Click

        Dim S0, S1 As String
        Dim I As Integer
        Dim FI As FileInfo

        Dim S As String
        S = txtDirN.Text

        For I = 0 To lstRenameFr.Items.Count - 1
            S0 = Path.Combine(S, CStr(lstRenameFr.Items(I)))
            S1 = Path.Combine(S, CStr(lstRenameTo.Items(I)))

            ' Now re-name
            FI = New FileInfo(S0)
            ' FileInfo.MoveTo renames in place when source and target share a folder. It throws
            ' when the target exists or the source is missing.
            Try
                FI.MoveTo(S1)
            Catch
                ' With halt ticked, the loop stops at the first failure. Files already moved keep
                ' their new names, and the preview is cleared so the remaining pairs are not
                ' applied later.
                If chkHalt.Checked Then
                    MsgBox("File Rename Error - File " & S0 & vbLf & vbCr & "Refresh the directory file list and rebuild the source list.")
                    lstRenameFr.Items.Clear()
                    lstRenameTo.Items.Clear()
                    Exit Sub
                Else
                    ' Otherwise a numbered variant of the target name, such as "photo(1).jpg", is
                    ' chosen and the move is tried again.
                    S1 = UpName(S1)
                    FI.MoveTo(S1)
                End If
            End Try

        Next

        ' Refresh the file list
        lstFile.Items.Clear()
        ' List_Refresh rescans txtDirN and resets both counters itself.
        lstRenameFr.Items.Clear()
        List_Refresh()

        txtSelected.Text = lstFile.SelectedItems.Count.ToString
        txtCount.Text = lstFile.Items.Count.ToString


    End Sub
    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        Dim frm As New frmAbout
        frm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the help file named in HelpProvider1's HelpNamespace.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With FolderBrowserDialog1
            .ShowNewFolderButton = False
            .Description = "Choose the folder for files to be renamed"
            .RootFolder = System.Environment.SpecialFolder.Desktop
            ' Opens the dialog at the current folder when one is set.
            If txtDirN.Text = "" Then
                .SelectedPath = ""
            Else

                .SelectedPath = txtDirN.Text
            End If
            ' Choosing a folder lists its files at once, using whichever filter mode is set.
            If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtDirN.Text = .SelectedPath

                List_Refresh()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clicking the sorted column again reverses its direction; clicking another column sorts it
    ''' ascending. Sort reapplies the sorter attached in the constructor.
    ''' </summary>
    Private Sub lstFile_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstFile.ColumnClick

        ' Determine if clicked column is already the column that is being sorted.
        If (e.Column = lvwColumnSorter.SortColumn) Then
            ' Reverse the current sort direction for this column.
            If (lvwColumnSorter.Order = SortOrder.Ascending) Then
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        Me.lstFile.Sort()

    End Sub
    ''' <summary>
    ''' Sets Focused on each selected item in turn. A ListView has only one focused item, so the
    ''' last selected item keeps the focus mark when the list loses focus.
    ''' </summary>
    Private Sub lstFile_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFile.LostFocus
        Dim L As ListViewItem
        For Each L In lstFile.SelectedItems
            L.Focused = True
        Next
    End Sub
    ''' <summary>
    ''' Relies on ComboBox1 index i matching FILES_0 index i. Removing the selected entry leaves no
    ''' selection (-1), and there is nothing to load.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        txtRegEx.Text = FILES_0(ComboBox1.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Loads the saved search and replace patterns at the chosen index into the regex boxes. Index
    ''' -1 occurs after the selected entry has been removed.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim idx As Integer
        idx = ComboBox2.SelectedIndex
        If idx < 0 Then Exit Sub
        RegexBox1.Text = NAMES_0(idx)
        RegexBox2.Text = NAMES_1(idx)
    End Sub
    ''' <summary>
    ''' Returns the full path s if nothing exists there. Otherwise it returns the first free name
    ''' formed by adding "(n)" to the root, counting from 1. An existing name that already ends in
    ''' "(n)" has that suffix removed first, so "photo(3).jpg" yields "photo.jpg" if free, then
    ''' "photo(1).jpg", and so on.
    ''' </summary>
    Private Function UpName(ByVal s As String) As String
        ' s is the test name
        ' find the root and the extension
        ' and number the root, eg. "S(1).jpg"
        Dim I As Integer
        Dim E As String
        Dim FI As FileInfo

        ' The FileInfo for the original path decides whether renumbering is needed; the extension
        ' is kept separately so the number goes before it.
        FI = New FileInfo(s)
        I = 1
        E = FI.Extension
        ' Cuts the extension off the end. This leaves the path without the extension.
        s = s.Substring(0, s.Length - E.Length)
        ' test s - and increment as usual
        If FI.Exists Then
            Dim X As Regex
            ' Matches a "(digits)" group at the very end of the path without its extension.
            X = New Regex("\(\d+\)$")
            If X.Matches(s).Count > 0 Then
                s = Regex.Replace(s, "\(\d+\)$", "")
                ' Trim also drops a space before the removed suffix, so "photo (3)" is tested as
                ' "photo". The numbered names built in the loop use the untrimmed s, such as
                ' "photo (1).jpg".
                FI = New FileInfo(Trim(s) & E)
            End If
        End If
        ' Tries "(1)", "(2)" and so on until a path does not exist.
        While FI.Exists
            FI = New FileInfo(s & "(" & Trim(I.ToString) & ")" & E)
            I += 1
        End While
        Return FI.FullName
    End Function
#End Region

#Region "Collections of Constant Expressions"
    ''' <summary>
    ''' Creates the built-in search/replace list only when none was saved. An empty replacement
    ''' deletes the matched text, and "$1" keeps the first captured character.
    ''' </summary>
    Private Sub NamesInit()
        If NAMES_0 Is Nothing Then
            NAMES_0 = New StringCollection
            NAMES_1 = New StringCollection
            NAMES_2 = New StringCollection

            ' Deletes leading digits: "123abc" becomes "abc".
            NAMES_0.Add("^[0-9]*")
            NAMES_1.Add("")
            NAMES_2.Add("Starts Numeric")

            NAMES_0.Add("^[a-zA-Z]*")
            NAMES_1.Add("")
            NAMES_2.Add("Starts Alpha")

            NAMES_0.Add("^[^0-9]*")
            NAMES_1.Add("")
            NAMES_2.Add("Starts non-Numeric")

            NAMES_0.Add("^[^a-zA-Z]*")
            NAMES_1.Add("")
            NAMES_2.Add("Starts non-Alpha")

            NAMES_0.Add("[a-zA-Z]+$")
            NAMES_1.Add("")
            NAMES_2.Add("End Alpha")

            NAMES_0.Add("[^0-9]+$")
            NAMES_1.Add("")
            NAMES_2.Add("End non-Numeric")

            NAMES_0.Add("[^a-zA-Z]+$")
            NAMES_1.Add("")
            NAMES_2.Add("End non-Alpha")

            ' Removes a doubled first character: "aabc" becomes "bc". The "Trim" variants below
            ' keep one copy instead: "aabc" becomes "abc".
            NAMES_0.Add("^(.)\1")
            NAMES_1.Add("")
            NAMES_2.Add("Delete Duplicate Initial")

            NAMES_0.Add("(.)\1$")
            NAMES_1.Add("")
            NAMES_2.Add("Delete Duplicate Final")

            NAMES_0.Add("^(.)\1")
            NAMES_1.Add("$1")
            NAMES_2.Add("Trim Duplicate Initial")

            NAMES_0.Add("(.)\1$")
            NAMES_1.Add("$1")
            NAMES_2.Add("Trim Duplicate Final")

            ' Deletes every pair of equal adjacent characters: "aabbc" becomes "c".
            NAMES_0.Add("(.)\1")
            NAMES_1.Add("")
            NAMES_2.Add("Delete Any Duplicate")

            NAMES_0.Add("(.)\1")
            NAMES_1.Add("$1")
            NAMES_2.Add("Trim Any Duplicate")

            ' Collapses each run of a repeated character to one: "aaabbc" becomes "abc".
            NAMES_0.Add("(.)\1*")
            NAMES_1.Add("$1")
            NAMES_2.Add("Trim Any Multiple")

            ' Adds "~" after a trailing "(n)", as produced by UpName: "photo(2)" becomes
            ' "photo(2)~".
            NAMES_0.Add("(\(\d+\))$")
            NAMES_1.Add("$1~")
            NAMES_2.Add("Tag if numbered (n)")

        End If
    End Sub
    ''' <summary>
    ''' Creates the built-in file-selection patterns only when none were saved. List_Refresh applies
    ''' them to whole file names with case ignored.
    ''' </summary>
    Private Sub FilesInit()
        If FILES_0 Is Nothing Then
            FILES_0 = New StringCollection
            FILES_1 = New StringCollection

            FILES_0.Add("\A\d.*")
            FILES_1.Add("Starts Numeric")

            FILES_0.Add("\A[a-zA-Z].*")
            FILES_1.Add("Starts Alpha")

            FILES_0.Add("\A\d+.\..*")
            FILES_1.Add("Numeric Only")

            FILES_0.Add("\A[a-zA-Z]+.\..*")
            FILES_1.Add("Alpha Only")

            ' Matches any name containing a dot.
            FILES_0.Add(".*\..*")
            FILES_1.Add("Has extension")

            ' \A and \Z anchor the whole name, so "README" matches and "a.txt" does not.
            FILES_0.Add("\A[^.]+\Z")
            FILES_1.Add("Has no extension")

            ' The name must end in a dot followed only by digits, as in "log.001".
            FILES_0.Add(".+\.[0-9]+\Z")
            FILES_1.Add("Numeric extension")

            FILES_0.Add(".+\.[a-zA-Z]+\Z")
            FILES_1.Add("Alpha extension")

        End If
    End Sub
    ''' <summary>
    ''' Unlike the other two Init routines, this one also rebuilds an empty saved list. That keeps
    ''' index 0 available for BFR_Load.
    ''' </summary>
    Private Sub DatesInit()
        If DATES_0 Is Nothing OrElse DATES_0.Count = 0 Then
            DATES_0 = New StringCollection

            ' These are .NET custom date formats. yy and yyyy are the year, MM the month number,
            ' MMM the abbreviated month name, dd the day, HH the 24-hour hour, mm minutes and ss
            ' seconds. Case matters, so MM and mm differ.
            DATES_0.Add("yyMMdd")
            DATES_0.Add("yyyyMMdd")
            DATES_0.Add("HHmmss")
            DATES_0.Add("ddHHmmss")
            DATES_0.Add("MMddHHmmss")
            DATES_0.Add("MMddmmss")
            DATES_0.Add("yyMMddss")
            DATES_0.Add("yyMMddmmss")
            DATES_0.Add("yyMMddHHmmss")
            DATES_0.Add("yyMMMdd")
            DATES_0.Add("yyyyMMMdd")
            DATES_0.Add("MMMddHHmmss")
            DATES_0.Add("MMMddmmss")
            DATES_0.Add("yyMMMddmmss")
            DATES_0.Add("yyMMMddHHmmss")

        End If
    End Sub
    Private Sub cmdSaveName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveName.Click
        Dim idx As Integer
        If txtNewName.Text = "" Then
            MsgBox("Enter a name for this Search/Replace expression.")
        Else
            ' AndAlso makes the delete prompt appear only when both pattern boxes are empty.
            ' Deletion happens only when the user answers Yes and the name is in the list. Any
            ' other outcome falls to the Else branch, which adds an entry, even one with empty
            ' patterns.
            If RegexBox1.Text = "" AndAlso RegexBox2.Text = "" AndAlso MsgBox("Delete this expression from the list?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes AndAlso ComboBox2.FindStringExact(txtNewName.Text) >= 0 Then
                idx = ComboBox2.FindStringExact(txtNewName.Text)
                NAMES_0.RemoveAt(idx)
                NAMES_1.RemoveAt(idx)
                NAMES_2.RemoveAt(idx)
                ComboBox2.Items.RemoveAt(idx)
                txtNewName.Text = ""
            Else

                ' All three collections and the combo box grow together, keeping index i aligned
                ' across them. A name already in the list is added again as a separate entry.
                NAMES_0.Add(RegexBox1.Text)
                NAMES_1.Add(RegexBox2.Text)
                NAMES_2.Add(txtNewName.Text)
                ComboBox2.Items.Add(txtNewName.Text)
                ' Selecting the new entry raises ComboBox2_SelectedIndexChanged, which reloads the
                ' boxes with the patterns just saved.
                ComboBox2.SelectedIndex = ComboBox2.Items.Count - 1
                txtNewName.Text = ""
            End If
        End If
    End Sub
    Private Sub cmdNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewFile.Click
        Dim idx As Integer
        If txtNewFile.Text = "" Then
            MsgBox("Enter a name for this File Selection expression.")
        Else
            ' The same rules as cmdSaveName_Click, applied to FILES_0, FILES_1 and ComboBox1.
            If txtRegEx.Text = "" AndAlso MsgBox("Delete this File Selection expression from the list?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes AndAlso ComboBox1.FindStringExact(txtNewFile.Text) <> -1 Then
                idx = ComboBox1.FindStringExact(txtNewFile.Text)
                FILES_0.RemoveAt(idx)
                FILES_1.RemoveAt(idx)
                ComboBox1.Items.RemoveAt(idx)
                txtNewFile.Text = ""
            Else

                FILES_0.Add(txtRegEx.Text)
                FILES_1.Add(txtNewFile.Text)
                ComboBox1.Items.Add(txtNewFile.Text)
                ' Selecting the new entry copies its pattern back into txtRegEx through
                ' ComboBox1_SelectedIndexChanged.
                ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                txtNewFile.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' The drop is accepted only when the source allows a link; otherwise Effect stays at none and
    ''' no drop occurs.
    ''' </summary>
    Private Sub lstFile_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFile.DragOver
        If (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link Then
            ' Change the DragEventArgs.Effect property to a DragDropEffects value.
            e.Effect = DragDropEffects.Link
        End If
    End Sub
    ''' <summary>
    ''' Replaces the list with the dropped files, skipping folders, and hidden and system files as
    ''' List_Refresh does.
    ''' </summary>
    Private Sub lstFile_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFile.DragDrop
        Dim FX(3) As String
        Dim AR As String()
        Dim FI As FileInfo
        Dim N As Integer


        lstFile.Items.Clear()

        ' FileDrop data holds the full paths of the dropped items as a string array.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then


            ' Assign the files to an array.
            AR = e.Data.GetData(DataFormats.FileDrop)
            ' Loop through the array and add the dropped files
            ' to the list control.
            e.Effect = DragDropEffects.Copy
            ' The folder box is cleared and then set below to the folder of the last file listed.
            ' cmdRename_Click combines names with that folder.
            txtDirN.Text = ""
            For N = 0 To AR.Length - 1

                FI = New FileInfo(AR(N))
                ' A folder passed to FileInfo carries the Directory attribute, so dropped folders
                ' are skipped along with hidden and system files.
                If ((FI.Attributes And FileAttributes.Hidden) Or (FI.Attributes And FileAttributes.System) Or (FI.Attributes And FileAttributes.Directory)) = 0 Then
                    FX(0) = FI.Name
                    FX(1) = Format(FI.CreationTime, "G")
                    FX(2) = Format(FI.Length, "###,###,###,##0")
                    FX(3) = FI.DirectoryName
                    lstFile.Items.Add(New ListViewItem(FX))
                End If
            Next
            If txtDirN.Text = "" Then txtDirN.Text = FX(3)
        End If
    End Sub
    ''' <summary>
    ''' Runs once per enable: the first tick switches the timer off and hides TextBox1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        TextBox1.Visible = False
    End Sub
#End Region

#Region "EXIF Tag Class"
    Partial Private Class EXIFData


        ' File path
        Private myFile As String
        ' EXIF tags
        Private Const MANUF As Integer = &H10F ' 271
        Private Const MODEL As Integer = &H110 ' 272
        ''' <summary>
        ''' MANUF, MODEL, DATET and DATED use EXIF tag numbers: Make, Model, DateTimeOriginal and
        ''' DateTimeDigitized.
        ''' </summary>
        Private Const DATET As Integer = &H9003 ' 36867
        Private Const DATED As Integer = &H9004 ' 36868

        ' EXIF properties
        Private myManuf As String
        Private myModel As String
        ''' <summary>
        ''' Returned unchanged by DateTaken, which the date rule formats directly.
        ''' </summary>
        Private myDateT As DateTime

        ' Image property
        Private myBMP As Bitmap

        ''' <summary>
        ''' EXIFData holds a file path, camera maker, model and date taken. The two text properties
        ''' return placeholder text when their field is empty.
        ''' </summary>
        Public ReadOnly Property Manufacturer() As String
            Get
                ' In VB, comparing a string with "" is also true for Nothing, so an unset field
                ' gives the placeholder too.
                If myManuf = "" Then Return "No Manufacturer"
                Return myManuf
            End Get
        End Property
        Public ReadOnly Property CameraModel() As String
            Get
                If myModel = "" Then Return "No Model"
                Return myModel
            End Get
        End Property
        Public ReadOnly Property DateTaken() As DateTime
            Get
                Return myDateT
            End Get
        End Property
    End Class
#End Region

#Region "Date Function"
    ''' <summary>
    ''' Toggles a format in the saved list. A format already listed can be deleted after
    ''' confirmation, and a new one is added and selected. An empty box does nothing.
    ''' </summary>
    Private Sub cmdSaveDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveDate.Click

        If txtDateFormat.Text <> "" Then

            If ComboBox3.FindStringExact(txtDateFormat.Text) >= 0 Then
                If MsgBox("Delete this date format from the list?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    ' Both lookups run on ComboBox3 before its item is removed, so DATES_0 and the
                    ' combo box lose the same index.
                    DATES_0.RemoveAt(ComboBox3.FindStringExact(txtDateFormat.Text))
                    ComboBox3.Items.RemoveAt(ComboBox3.FindStringExact(txtDateFormat.Text))
                    txtDateFormat.Text = ""
                End If
            Else
                ' Adding to DATES_0 and ComboBox3 together keeps their indexes aligned; selecting
                ' the new item copies it back into the text box.
                DATES_0.Add(txtDateFormat.Text)
                ComboBox3.Items.Add(txtDateFormat.Text)
                ComboBox3.SelectedIndex = ComboBox3.Items.Count - 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' Copies the chosen format into the box used by the date rule; -1 occurs after the selected
    ''' format has been removed.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.SelectedIndex < 0 Then Exit Sub
        txtDateFormat.Text = ComboBox3.Items.Item(ComboBox3.SelectedIndex).ToString
    End Sub
#End Region

    ''' <summary>
    ''' Holds one file-selection pattern and its description in one value, the same pair FILES_0 and
    ''' FILES_1 keep at one index.
    ''' </summary>
    Public Structure FileNames
        Dim Srch As String
        Dim Cmnt As String
    End Structure
    ''' <summary>
    ''' Holds a search pattern, its replacement and its description, the same triple NAMES_0,
    ''' NAMES_1 and NAMES_2 keep at one index.
    ''' </summary>
    Public Structure RegexStrings
        Dim Srch As String
        Dim Repl As String
        Dim Cmnt As String
    End Structure

End Class
