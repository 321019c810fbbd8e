Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real main window as a user does: controls set, buttons clicked, dialogs answered,
''' on files made in a temporary folder.
''' </summary>
Friend Module Ui

    ''' <summary>The last dialog answered by Answer.</summary>
    Friend Shown As Form

    Sub New()
        ' Mono keeps My.Settings under XDG_DATA_HOME, else under HOME: a test run keeps its own.
        Dim Home As String = NewFolder()
        Environment.SetEnvironmentVariable("HOME", Home)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Home, "share"))
    End Sub

    ''' <summary>Makes a temporary folder holding files of these names.</summary>
    Function NewFolder(ByVal ParamArray Names() As String) As String
        Dim D As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(D)
        For Each N As String In Names
            File.WriteAllText(Path.Combine(D, N), N)
        Next
        Return D
    End Function

    ''' <summary>
    ''' Starts the main window from default settings. With a folder, lists it and tags all files.
    ''' </summary>
    Function Open(Optional ByVal Folder As String = Nothing) As BFR.BFR
        BFR.My.MySettings.Default.Reset()
        Dim F As New BFR.BFR()
        F.Show()
        If Folder IsNot Nothing Then
            F.txtDirN.Text = Folder
            F.btnRefresh.PerformClick()
            F.btnTagAll.PerformClick()
        End If
        Return F
    End Function

    ''' <summary>
    ''' Runs Act and answers the first modal dialog it opens with the button Reply. Returns the
    ''' dialog's message (its title when it has none), or Nothing when no dialog opened.
    ''' </summary>
    Function Answer(ByVal Reply As String, ByVal Act As Action) As String
        Dim Said As String = Nothing
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick,
            Sub()
                For Each D As Form In Application.OpenForms
                    If D.Modal Then
                        T.Stop()
                        Shown = D
                        Dim Text As FieldInfo = D.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Said = If(Text Is Nothing, D.Text, CStr(Text.GetValue(D)))
                        For Each B As Control In D.Controls
                            If B.Text = Reply Then CType(B, Button).PerformClick() : Exit Sub
                        Next
                        D.Close()
                        Exit Sub
                    End If
                Next
            End Sub
        T.Start()
        Act()
        T.Dispose()
        Return Said
    End Function

    ''' <summary>Selects the rule's tab and builds the preview, answering any message with OK.</summary>
    Function Build(ByVal F As BFR.BFR, ByVal Rule As Integer) As String
        F.TabControl1.SelectedIndex = Rule
        Return Answer("OK", Sub() F.cmdBuild.PerformClick())
    End Function

    ''' <summary>The preview as "old>new" pairs joined by "|".</summary>
    Function Preview(ByVal F As BFR.BFR) As String
        Dim Pairs As New List(Of String)
        For I As Integer = 0 To F.lstRenameFr.Items.Count - 1
            Pairs.Add(F.lstRenameFr.Items(I) & ">" & F.lstRenameTo.Items(I))
        Next
        Return String.Join("|", Pairs)
    End Function

    ''' <summary>Raises a protected event method of a control, as the control does itself.</summary>
    Sub Raise(ByVal C As Object, ByVal Name As String, ByVal E As EventArgs)
        C.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {E})
    End Sub

    ''' <summary>The names in the file list, in list order.</summary>
    Function Listed(ByVal F As BFR.BFR) As String
        Return String.Join("|", From It As ListViewItem In F.lstFile.Items Select It.Text)
    End Function
End Module
