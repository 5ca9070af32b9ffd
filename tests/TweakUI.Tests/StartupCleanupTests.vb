Imports TweakUI

''' <summary>The Start up tab, the Clean up tab and Update now, run from the form on the scratch profile.</summary>
Public Class StartupCleanupTests
    Private Const Shell As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"
    Private Const ExplorerKey As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\"
    Private Shared ReadOnly UserStartup As String = CStr(Value(Registry.CurrentUser, Shell, "Startup"))
    ''' <summary>
    ''' The All Users folder is built by keeping the Startup path up to and including "Settings\"
    ''' (IndexOf + 9, the length of that text) and appending the All Users part; for example
    ''' "C:\Documents and Settings\someone\Start Menu\Programs\Startup" becomes "C:\Documents and
    ''' Settings\All Users\Start Menu\Programs\Startup". The path must contain "Settings\".
    ''' </summary>
    Private Shared ReadOnly AllUsersStartup As String = UserStartup.Substring(0, UserStartup.IndexOf("Settings\") + 9) & "All Users\Start Menu\Programs\Startup"

    ''' <summary>
    ''' Entries are found by their exact display text; text that is not in the list gives index -1.
    ''' </summary>
    Private Shared Sub TickEntry(ByVal f As m_Form, ByVal entry As String)
        Tick(f.CheckStartup, f.CheckStartup.Items.IndexOf(entry))
    End Sub

    <Fact>
    Public Sub StartupListShowsShortcutsAndRunValuesTaggedWithTheirPlace()
        File.WriteAllText(UserStartup & "\Notes.lnk", "")
        File.WriteAllText(AllUsersStartup & "\Clock.lnk", "")
        Seed(Registry.CurrentUser, RunKey, "Mail", "/opt/mail/mail.exe")
        Seed(Registry.LocalMachine, RunKey, "Agent", "/opt/agent -q")
        Try
            WithForm(Sub(f)
                         Dim entries As String() = f.CheckStartup.Items.Cast(Of String)().ToArray
                         ' The tag marks each entry's source, and the spacing differs between
                         ' kinds: current-user Run values have three spaces after the colon, while
                         ' shortcuts and System values have two. Lookups by text must match
                         ' exactly.
                         Assert.Contains("Notes  :  Startup menu -- Current User.", entries)
                         Assert.Contains("Clock  :  Startup menu -- All Users.", entries)
                         Assert.Contains("Mail  :   /opt/mail/mail.exe  --  Current User.", entries)
                         Assert.Contains("Agent  :  /opt/agent -q  --  System.", entries)
                     End Sub)
        Finally
            File.Delete(UserStartup & "\Notes.lnk")
            File.Delete(AllUsersStartup & "\Clock.lnk")
            Clear(Registry.CurrentUser, RunKey, "Mail")
            Clear(Registry.LocalMachine, RunKey, "Agent")
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTickedUserRunEntryAndRebuildsTheList()
        Seed(Registry.CurrentUser, RunKey, "Mail", "/opt/mail.exe")
        Seed(Registry.CurrentUser, RunKey, "Keep", "/opt/keep.exe")
        WithForm(Sub(f)
                     f.MainTab.SelectedTab = f.TabStartUp
                     TickEntry(f, "Mail  :   /opt/mail.exe  --  Current User.")
                     f.BtnDelStartup.PerformClick()
                     Assert.DoesNotContain("Mail  :   /opt/mail.exe  --  Current User.", f.CheckStartup.Items.Cast(Of String))
                     Assert.Contains("Keep  :   /opt/keep.exe  --  Current User.", f.CheckStartup.Items.Cast(Of String))
                     ' The list is rebuilt with nothing ticked, so Delete is disabled again.
                     Assert.False(f.BtnDelStartup.Enabled)
                 End Sub)
        Assert.Null(Value(Registry.CurrentUser, RunKey, "Mail"))
        Clear(Registry.CurrentUser, RunKey, "Keep")
    End Sub

    <Fact>
    Public Sub DeleteFollowsTheSystemAndStartupMenuTagsToTheirPlaces()
        File.WriteAllText(UserStartup & "\Notes.lnk", "")
        File.WriteAllText(AllUsersStartup & "\Clock.lnk", "")
        Seed(Registry.LocalMachine, RunKey, "Agent", "/opt/agent")
        ' The same value name is placed in both hives, so only the System-tagged entry's hive may
        ' lose it.
        Seed(Registry.CurrentUser, RunKey, "Agent", "/opt/user-agent")
        WithForm(Sub(f)
                     f.MainTab.SelectedTab = f.TabStartUp
                     TickEntry(f, "Notes  :  Startup menu -- Current User.")
                     TickEntry(f, "Clock  :  Startup menu -- All Users.")
                     TickEntry(f, "Agent  :  /opt/agent  --  System.")
                     f.BtnDelStartup.PerformClick()
                 End Sub)
        Assert.False(File.Exists(UserStartup & "\Notes.lnk"))
        Assert.False(File.Exists(AllUsersStartup & "\Clock.lnk"))
        Assert.Null(Value(Registry.LocalMachine, RunKey, "Agent"))
        ' The current-user Agent value survives, which shows that the System tag alone chose
        ' LocalMachine.
        Assert.Equal("/opt/user-agent", Value(Registry.CurrentUser, RunKey, "Agent"))
        Clear(Registry.CurrentUser, RunKey, "Agent")
    End Sub

    <Fact>
    Public Sub AddNewAddsARunValueNamedAfterThePickedProgramAndCancelAddsNothing()
        Dim program As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "programs", "Tool.exe")
        Dim entry As String = "Tool  :   " & program & "  --  Current User."
        Directory.CreateDirectory(Path.GetDirectoryName(program))
        File.WriteAllText(program, "")
        WithForm(Sub(f)
                     f.MainTab.SelectedTab = f.TabStartUp
                     ' The file dialog is answered with the program path, and the new Run value is
                     ' named after the file name without its extension.
                     Answer("Open", program)
                     f.BtnNew.PerformClick()
                     Assert.Contains(entry, f.CheckStartup.Items.Cast(Of String))
                     Assert.Equal(program, Value(Registry.CurrentUser, RunKey, "Tool"))
                     ' Deleted again, then a cancelled pick adds nothing, not the program picked before.
                     TickEntry(f, entry)
                     f.BtnDelStartup.PerformClick()
                     ' Snapshot is taken after the delete, so a cancelled pick that re-added the
                     ' earlier program would show up as a difference.
                     Dim before As String = Snapshot()
                     Answer("Cancel")
                     f.BtnNew.PerformClick()
                     Assert.Equal(before, Snapshot())
                 End Sub)
    End Sub

    <Fact>
    Public Sub StartWithWindowsWritesAndRemovesTheTweakuiVNRunValueOnApply()
        WithForm(Sub(f)
                     f.MainTab.SelectedTab = f.TabStartUp
                     f.Op_Startup.Checked = True
                     f.BtnApply.PerformClick()
                 End Sub)
        ' Apply stores the program's own assembly path as the TweakuiVN value, and the next form
        ' loads that value back as a ticked Op_Startup.
        Assert.Equal(GetType(m_Form).Assembly.Location, Value(Registry.CurrentUser, RunKey, "TweakuiVN"))
        WithForm(Sub(f)
                     Assert.True(f.Op_Startup.Checked)
                     f.Op_Startup.Checked = False
                     f.BtnApply.PerformClick()
                 End Sub)
        Assert.Null(Value(Registry.CurrentUser, RunKey, "TweakuiVN"))
    End Sub

    <Fact>
    Public Sub EachCleanerEmptiesItsOwnTraceOnly()
        ' The Recent and Cache folders come from the same Shell Folders key that the cleaners are
        ' expected to empty.
        Dim recent As String = CStr(Value(Registry.CurrentUser, Shell, "Recent"))
        Dim cache As String = CStr(Value(Registry.CurrentUser, Shell, "Cache"))
        Dim keys As String() = {ExplorerKey & "RunMRU", "Software\Microsoft\MediaPlayer\Player\RecentFileList", "Software\Microsoft\Internet Explorer\TypedURLs",
                                ExplorerKey & "Wallpaper\MRU", ExplorerKey & "ComDlg32\LastVisitedMRU", ExplorerKey & "ComDlg32\OpenSaveMRU"}
        ' For each cleaner in list order: lay its trace, and tell whether it is gone.
        Dim lay As Action() = {
            Sub() File.WriteAllText(recent & "\doc.lnk", ""),
            Sub() Seed(Registry.CurrentUser, keys(0), "a", "notepad"),
            Sub() Seed(Registry.CurrentUser, keys(1), "File0", "song.mp3"),
            Sub() Seed(Registry.CurrentUser, keys(2), "url1", "http://example.com"),
            Sub()
                File.WriteAllText(cache & "\page.htm", "")
                Seed(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache", "Persistent", 1)
            End Sub,
            Sub() Seed(Registry.CurrentUser, keys(3), "0", "wall.bmp"),
            Sub()
                Seed(Registry.CurrentUser, keys(4), "a", "notepad.exe")
                Seed(Registry.CurrentUser, keys(5), "a", "letter.txt")
                Seed(Registry.CurrentUser, keys(5) & "\txt", "a", "notes.txt")
            End Sub,
            Sub() Seed(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", "LastKey", "My Computer\HKEY_USERS"),
            Sub() File.WriteAllText(Path.Combine(Path.GetTempPath, "junk.tmp"), "")}
        ' Each entry in this array is matched by index to the entry in lay: cleaner 4 must also
        ' reset Persistent to 0, cleaner 6 must empty both MRU keys and the subkeys under
        ' OpenSaveMRU, and cleaner 7 must leave LastKey as "My Computer".
        Dim gone As Func(Of Boolean)() = {
            Function() Directory.GetFiles(recent).Length = 0,
            Function() Registry.CurrentUser.OpenSubKey(keys(0)).ValueCount = 0,
            Function() Registry.CurrentUser.OpenSubKey(keys(1)).ValueCount = 0,
            Function() Registry.CurrentUser.OpenSubKey(keys(2)).ValueCount = 0,
            Function() Directory.GetFiles(cache).Length = 0 AndAlso 0.Equals(Value(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache", "Persistent")),
            Function() Registry.CurrentUser.OpenSubKey(keys(3)).ValueCount = 0,
            Function() Registry.CurrentUser.OpenSubKey(keys(4)).ValueCount + Registry.CurrentUser.OpenSubKey(keys(5)).ValueCount + Registry.CurrentUser.OpenSubKey(keys(5)).SubKeyCount = 0,
            Function() "My Computer".Equals(Value(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", "LastKey")),
            Function() Directory.GetFiles(Path.GetTempPath).Length = 0}
        For Each act As Action In lay
            act()
        Next
        ' Files in subfolders are not the cleaners' to delete.
        Directory.CreateDirectory(recent & "\kept")
        File.WriteAllText(recent & "\kept\old.lnk", "")
        ' The even cleaners run in the first round and the odd ones in the second, so each round
        ' leaves the other half's traces in place.
        For Each cleaners As Integer() In {New Integer() {0, 2, 4, 6, 8}, New Integer() {1, 3, 5, 7}}
            WithForm(Sub(f)
                         f.MainTab.SelectedTab = f.TabCleanup
                         For Each i As Integer In cleaners
                             Tick(f.CheckClear, i)
                         Next
                         Answer("OK")
                         f.BtnClean.PerformClick()
                         ' After cleaning, a message box reports success, the ticks are cleared
                         ' and Clean is disabled until something is ticked again.
                         Assert.Equal("Tác vụ dọn dẹp đã thực hiện thành công", LastText)
                         Assert.Empty(f.CheckClear.CheckedIndices)
                         Assert.False(f.BtnClean.Enabled)
                     End Sub)
            ' A trace must be gone exactly when its cleaner ran in this round or is even, since
            ' even cleaners already ran in round one. After round one, cleaners 1, 3, 5 and 7 must
            ' still hold their traces, which shows that no cleaner reaches past its own.
            Assert.All(Enumerable.Range(0, 9), Sub(i) Assert.True(gone(i)() = (cleaners.Contains(i) Or i Mod 2 = 0), "cleaner " & i))
        Next
        ' The file in the subfolder survives both rounds, so the Recent cleaner deletes only
        ' top-level files.
        Assert.True(File.Exists(recent & "\kept\old.lnk"))
    End Sub

    <Fact>
    Public Sub HistoryCleanersPassOverMissingKeys()
        ' The whole history keys are deleted, and the False argument keeps a key that is already
        ' missing from throwing.
        For Each key As String In {ExplorerKey & "RunMRU", "Software\Microsoft\MediaPlayer", "Software\Microsoft\Internet Explorer\TypedURLs", ExplorerKey & "Wallpaper", ExplorerKey & "ComDlg32"}
            Registry.CurrentUser.DeleteSubKeyTree(key, False)
        Next
        WithForm(Sub(f)
                     f.MainTab.SelectedTab = f.TabCleanup
                     For Each i As Integer In {1, 2, 3, 5, 6}
                         Tick(f.CheckClear, i)
                     Next
                     Answer("OK")
                     f.BtnClean.PerformClick()
                 End Sub)
        ' Cleaners 1, 2, 3, 5 and 6 still report success when their keys are absent.
        Assert.Equal("Tác vụ dọn dẹp đã thực hiện thành công", LastText)
    End Sub

    <Fact>
    Public Sub CacheAndTempCleanersGoPastAFileTheyCannotDelete()
        ' Backslashes in the cache path become forward slashes, and the temp path loses its
        ' trailing slash, so that joining with "/" gives a single separator in both folders.
        Dim folders As String() = {CStr(Value(Registry.CurrentUser, Shell, "Cache")).Replace("\", "/"), Path.GetTempPath.TrimEnd("/"c)}
        ' An immutable file stands for a file in use: deleting it throws.
        Dim stuck As String() = folders.Select(Function(folder) folder & "/stuck.tmp").ToArray
        ' The chattr +i flag makes a file immutable, and the same helper clears the flag
        ' afterwards with -i.
        Dim chattr As Action(Of String, String) = Sub(flag, name) Process.Start("chattr", flag & " """ & name & """").WaitForExit()
        For Each folder As String In folders
            For i As Integer = 0 To 7
                File.WriteAllText(folder & "/file" & i & ".tmp", "")
            Next
            File.WriteAllText(folder & "/stuck.tmp", "")
            chattr("+i", folder & "/stuck.tmp")
        Next
        Try
            WithForm(Sub(f)
                         f.MainTab.SelectedTab = f.TabCleanup
                         Tick(f.CheckClear, 4)
                         Tick(f.CheckClear, 8)
                         Answer("OK")
                         f.BtnClean.PerformClick()
                     End Sub)
            ' Only stuck.tmp is left in each folder: the eight other files go even though one
            ' delete throws, so cleaners 4 and 8 carry on past the failure.
            Assert.Equal(stuck, folders.SelectMany(Function(folder) Directory.GetFiles(folder)))
        Finally
            For Each name As String In stuck
                ' The immutable flag must be cleared first, or File.Delete would throw here as
                ' well.
                chattr("-i", name)
                File.Delete(name)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub UpdateNowRestartsExplorerOnYesOnly()
        Dim explorer As Process = Process.Start("explorer")
        Dim before As Integer() = {}
        Try
            WithForm(Sub(f)
                         ' Update now stays disabled until a change has been applied.
                         Assert.False(f.btnUpdate.Enabled)
                         Tick(f.CheckSM, 5, f.CheckSM.GetItemChecked(5))
                         f.BtnApply.PerformClick()
                         Answer("No")
                         f.btnUpdate.PerformClick()
                         Assert.True(f.btnUpdate.Enabled)
                         ' Answering No leaves explorer running and keeps Update now enabled.
                         Assert.False(explorer.HasExited)
                         ' A process that ends while the question waits.
                         Process.Start("/bin/sleep", "0.1")
                         ' The explorer process ids are recorded before Yes, so a restarted
                         ' explorer can be recognised by an id that is not in this set.
                         before = Process.GetProcessesByName("explorer").Select(Function(p) p.Id).ToArray
                         Answer("Yes")
                         f.btnUpdate.PerformClick()
                         Assert.False(f.btnUpdate.Enabled)
                     End Sub)
            Assert.True(explorer.WaitForExit(5000))
            ' After Yes, the old explorer must exit and an explorer with a new id must appear,
            ' each within 5 seconds.
            Assert.True(Threading.SpinWait.SpinUntil(Function() Process.GetProcessesByName("explorer").Any(Function(p) Not before.Contains(p.Id)), 5000))
        Finally
            ' Every explorer process, old or restarted, is killed so none is left behind.
            For Each running As Process In Process.GetProcessesByName("explorer")
                running.Kill()
            Next
        End Try
    End Sub
End Class
