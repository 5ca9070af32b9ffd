Imports TweakUI

''' <summary>Each settings tab: items ticked by a user, applied, re-read and read again after a restart.</summary>
Public Class TabTests
    Private Const Explorer As String = "Software\Microsoft\Windows\CurrentVersion\Explorer"
    Private Const Winlogon As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"

    ''' <summary>
    ''' Assert.All checks every index and reports each unticked one by its "item i" label, so one
    ''' failure doesn't hide the others.
    ''' </summary>
    Private Shared Sub AllTicked(ByVal list As CheckedListBox, ByVal ParamArray items As Integer())
        Assert.All(items, Sub(i) Assert.True(list.GetItemChecked(i), "item " & i))
    End Sub

    <Fact>
    Public Sub Security()
        ' A profile without the Policies key: the form loads, and Apply creates the keys it writes.
        Registry.CurrentUser.DeleteSubKeyTree(Policies.TrimEnd("\"c))
        WithForm(Sub(f)
                     Tick(f.CheckGeneral, 4)
                     Tick(f.CheckGeneral, 16)
                     Tick(f.CheckGeneral, 19)
                     f.BtnApply.PerformClick()
                     ' The ticks are checked again in the same form after Apply, so Apply must not
                     ' reset the lists it has just saved.
                     AllTicked(f.CheckGeneral, 4, 16, 19)
                 End Sub)
        ' NoWinKeys is a DWORD compared with an Integer, while the two Winlogon values come back
        ' as strings, so they are compared with "0" and "1".
        Assert.Equal(1, Value(Registry.CurrentUser, Policies & "Explorer", "NoWinKeys"))
        Assert.Equal("0", Value(Registry.LocalMachine, Winlogon, "AllocateDASD"))
        Assert.Equal("1", Value(Registry.LocalMachine, Winlogon, "AllocateFloppies"))
        Assert.Equal(1, Value(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\EventLog", "RestrictGuestAccess"))
        ' A new form reads the registry from scratch, so these ticks must come from the values
        ' Apply wrote, not from the earlier form.
        WithForm(Sub(f) AllTicked(f.CheckGeneral, 4, 16, 19))
    End Sub

    <Fact>
    Public Sub MyComputer()
        Seed(Registry.CurrentUser, Policies & "Explorer", "NoDrives", 0)
        WithForm(Sub(f)
                     Tick(f.CheckDisk, 2, False)
                     Tick(f.CheckDisk, 4, False)
                     Tick(f.CheckComputer, 2)
                     Tick(f.CheckComputer, 8)
                     f.BtnApply.PerformClick()
                 End Sub)
        ' Unticking disk items 2 and 4 sets bit i for each item i, so 2^2 + 2^4 = 4 + 16 = 20.
        ' NoViewOnDrive gets the same mask.
        Assert.Equal(4 + 16, Value(Registry.CurrentUser, Policies & "Explorer", "NoDrives"))
        Assert.Equal(4 + 16, Value(Registry.CurrentUser, Policies & "Explorer", "NoViewOnDrive"))
        Assert.Equal(1, Value(Registry.CurrentUser, Explorer & "\HideMyComputerIcons", "{21EC2020-3AEA-1069-A2DD-08002b30309d}"))
        WithForm(Sub(f)
                     ' All 26 disk items are scanned, and only 2 and 4 may be unticked; comparing
                     ' with the array checks both the set and its order.
                     Assert.Equal({2, 4}, Enumerable.Range(0, 26).Where(Function(i) Not f.CheckDisk.GetItemChecked(i)))
                     AllTicked(f.CheckComputer, 2, 8)
                 End Sub)
        Seed(Registry.CurrentUser, Policies & "Explorer", "NoDrives", 0)
    End Sub

    <Fact>
    Public Sub ExplorerTab()
        WithForm(Sub(f)
                     For Each i As Integer In {4, 5, 6, 10, 11, 16}
                         Tick(f.CheckExplorer, i)
                     Next
                     f.BtnApply.PerformClick()
                     AllTicked(f.CheckExplorer, 4, 5, 6, 10, 11, 16)
                 End Sub)
        ' Ticking removes IsShortCut from all three classes, so Value sees a missing value and
        ' returns Nothing.
        Assert.All({"lnkfile", "piffile", "InternetShortcut"}, Sub(k) Assert.Null(Value(Registry.ClassesRoot, k, "IsShortCut")))
        Assert.Equal("{C2FBB630-2971-11d1-A18C-00C04FD75D13}", Value(Registry.ClassesRoot, "*\Shellex\ContextMenuHandlers\Copy to", ""))
        Assert.Equal("{C2FBB631-2971-11d1-A18C-00C04FD75D13}", Value(Registry.ClassesRoot, "Directory\shellex\ContextMenuHandlers\Move to", ""))
        ' Link is binary data, so it is compared byte by byte with a four-byte array of zeros.
        Assert.Equal(New Byte() {0, 0, 0, 0}, Value(Registry.CurrentUser, Explorer, "Link"))
        Assert.Equal(&H3FFFFFF, Value(Registry.CurrentUser, Policies & "Explorer", "NoDriveAutoRun"))
        Assert.Equal(1, Value(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisableLastAccessUpdate"))
        Assert.Equal(1, Value(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\BitBucket", "NukeOnDelete"))
        WithForm(Sub(f)
                     AllTicked(f.CheckExplorer, 4, 5, 6, 10, 11, 16)
                     ' Unticking items 5 and 6 together undoes part of the earlier Apply.
                     ' IsShortCut comes back as an empty string and both context-menu keys are
                     ' removed outright, not left empty.
                     Tick(f.CheckExplorer, 5, False)
                     Tick(f.CheckExplorer, 6, False)
                     f.BtnApply.PerformClick()
                 End Sub)
        Assert.All({"lnkfile", "piffile", "InternetShortcut"}, Sub(k) Assert.Equal("", Value(Registry.ClassesRoot, k, "IsShortCut")))
        Assert.Null(Registry.ClassesRoot.OpenSubKey("*\Shellex\ContextMenuHandlers\Copy to"))
        Assert.Null(Registry.ClassesRoot.OpenSubKey("Directory\shellex\ContextMenuHandlers\Move to"))
    End Sub

    <Fact>
    Public Sub LogOn()
        WithForm(Sub(f)
                     ' Non-ASCII text checks that LogonPrompt keeps its characters through the
                     ' registry and back into the text box.
                     f.txtLogon.Text = "Xin chào"
                     Tick(f.CheckLogon, 0, False)
                     Tick(f.CheckLogon, 3)
                     f.BtnApply.PerformClick()
                 End Sub)
        Assert.Equal("Xin chào", Value(Registry.LocalMachine, Winlogon, "LogonPrompt"))
        Assert.Equal(1, Value(Registry.CurrentUser, Policies & "System", "DontDisplayLastUserName"))
        Assert.Equal("0", Value(Registry.Users, ".DEFAULT\Control Panel\Desktop", "ScreenSaveActive"))
        WithForm(Sub(f)
                     Assert.Equal("Xin chào", f.txtLogon.Text)
                     Assert.False(f.CheckLogon.GetItemChecked(0))
                     AllTicked(f.CheckLogon, 3)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ControlPanel()
        ' Two applets, named by the user's MMCPL and the machine's Cpls, with "/" paths as Mono has
        ' them; the machine's has no file description.
        Dim folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "applets")
        Directory.CreateDirectory(folder)
        ' The test's own TweakUI assembly is copied as mine.cpl, so it has a file description to
        ' show. shared.cpl is an empty file, so its entry ends in "  --  " with nothing after it.
        File.Copy(GetType(m_Form).Assembly.Location, Path.Combine(folder, "mine.cpl"), True)
        File.WriteAllText(Path.Combine(folder, "shared.cpl"), "")
        Seed(Registry.CurrentUser, "Control Panel\MMCPL", "mine", Path.Combine(folder, "mine.cpl"))
        Seed(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Control Panel\Cpls", "shared", Path.Combine(folder, "shared.cpl"))
        Try
            WithForm(Sub(f)
                         ' The first eight items are fixed entries; the applets follow from index
                         ' 8, the user's MMCPL one before the machine's Cpls one.
                         Assert.Equal({"mine.cpl  --  TweakUI", "shared.cpl  --  "}, f.CheckControl.Items.Cast(Of String)().Skip(8))
                         Tick(f.CheckControl, 0, False)
                         ' Unticking applet item 8 writes mine.cpl with the value "No" under
                         ' "don't load", keyed by the file name, not by the MMCPL name "mine".
                         Tick(f.CheckControl, 8, False)
                         Tick(f.CheckSubControl, 1)
                         f.BtnApply.PerformClick()
                     End Sub)
            Assert.Equal(1, Value(Registry.CurrentUser, Policies & "NonEnum", "{D20EA4E1-3957-11d2-A40B-0C5020524153}"))
            Assert.Equal("No", Value(Registry.CurrentUser, "Control Panel\don't load", "mine.cpl"))
            Assert.Equal(1, Value(Registry.CurrentUser, Policies & "Uninstall", "NoRemovePage"))
            WithForm(Sub(f)
                         ' Items 0 and 8 must stay unticked after reload, and 9 (shared.cpl, never
                         ' touched) must stay ticked.
                         Assert.Equal({False, False, True}, {0, 8, 9}.Select(Function(i) f.CheckControl.GetItemChecked(i)))
                         AllTicked(f.CheckSubControl, 1)
                     End Sub)
        Finally
            ' The seeded applet keys are removed even when an assertion fails, so later forms
            ' don't list these applets.
            Registry.CurrentUser.DeleteSubKey("Control Panel\MMCPL")
            Registry.LocalMachine.DeleteSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Control Panel\Cpls")
        End Try
    End Sub

    <Fact>
    Public Sub Internet()
        ' A profile without Software\Policies\Microsoft.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Policies\Microsoft", False)
        WithForm(Sub(f)
                     For Each i As Integer In {6, 20, 22}
                         Tick(f.CheckInternetExplorer, i)
                     Next
                     Tick(f.CheckIntOptions, 12)
                     f.BtnApply.PerformClick()
                     AllTicked(f.CheckInternetExplorer, 6, 20, 22)
                 End Sub)
        Assert.Equal(2, Value(Registry.CurrentUser, Policies & "Explorer", "Btn_Favorites"))
        Assert.Equal(2, Value(Registry.CurrentUser, Policies & "Explorer", "Btn_Encoding"))
        Assert.Equal(1, Value(Registry.CurrentUser, "Software\Policies\Microsoft\Internet Explorer\Restrictions", "NoAddressBar"))
        Assert.Equal(1, Value(Registry.CurrentUser, "Software\Policies\Microsoft\Internet Explorer\Control Panel", "Connwiz Admin Lock"))
        WithForm(Sub(f)
                     AllTicked(f.CheckInternetExplorer, 6, 20, 22)
                     AllTicked(f.CheckIntOptions, 12)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Desktop()
        WithForm(Sub(f)
                     f.MenuSpeed.Value = 300
                     ' Setting Value in code doesn't raise Scroll, so the protected OnScroll is
                     ' called through reflection to run the form's handler as a drag would.
                     GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.MenuSpeed, {EventArgs.Empty})
                     Tick(f.CheckDesktop, 0)
                     Tick(f.CheckDesktop, 6)
                     f.BtnApply.PerformClick()
                 End Sub)
        ' MenuShowDelay is stored as the string "300", not as a DWORD.
        Assert.Equal("300", Value(Registry.CurrentUser, "Control Panel\Desktop", "MenuShowDelay"))
        Assert.Equal(1, Value(Registry.CurrentUser, Policies & "NonEnum", "{20D04FE0-3AEA-1069-A2D8-08002B30309D}"))
        Assert.Equal(72, Value(Registry.ClassesRoot, "CLSID\{450D8FBA-AD25-11D0-98A8-0800361B1103}", "SortOrderIndex"))
        WithForm(Sub(f)
                     Assert.Equal(300, f.MenuSpeed.Value)
                     ' The label is built again from the stored delay when the form loads, not
                     ' only while the bar is being dragged.
                     Assert.Equal("Sau 300 ms", f.lblSpeed.Text)
                     AllTicked(f.CheckDesktop, 0, 6)
                 End Sub)
    End Sub

    <Fact>
    Public Sub StartMenuXP()
        WithForm(Sub(f)
                     Tick(f.CheckSMXP, 0)
                     Tick(f.CheckSMXP, 15)
                     f.BtnApply.PerformClick()
                 End Sub)
        Assert.Equal(1, Value(Registry.CurrentUser, Policies & "Explorer", "NoStartMenuMorePrograms"))
        ' Ticking item 15 writes 0, so this item's tick is the opposite of the value stored.
        Assert.Equal(0, Value(Registry.CurrentUser, Advanced, "Start_EnableDragDrop"))
        WithForm(Sub(f) AllTicked(f.CheckSMXP, 0, 15))
    End Sub

    <Fact>
    Public Sub StartMenuClassic()
        WithForm(Sub(f)
                     Tick(f.CheckSM, 2)
                     Tick(f.CheckSM, 3)
                     f.BtnApply.PerformClick()
                 End Sub)
        ' As with item 15 of the other start menu list, a tick here stores 0.
        Assert.Equal(0, Value(Registry.CurrentUser, Advanced, "StartMenuRun"))
        Assert.Equal(1, Value(Registry.CurrentUser, Policies & "Explorer", "NoSMHelp"))
        WithForm(Sub(f) AllTicked(f.CheckSM, 2, 3))
    End Sub

    <Fact>
    Public Sub CancelAndOkWithNothingPendingLeaveTheRegistryWhileOkSavesAChange()
        ' NoSetTaskbar is cleared first, so the final assertion can only pass if OK itself wrote
        ' the value.
        Clear(Registry.CurrentUser, Policies & "Explorer", "NoSetTaskbar")
        ' Cancel runs first, then OK, each on a form of its own.
        For Each button As Func(Of m_Form, Button) In {Function(f As m_Form) f.BtnCancel, Function(f As m_Form) f.BtnOK}
            WithForm(Sub(f)
                         Dim before As String = Snapshot()
                         ' Only Cancel gets a pending tick; OK is pressed with nothing changed.
                         ' Both must leave all four hives exactly as the snapshot found them.
                         If button(f) Is f.BtnCancel Then Tick(f.CheckSM, 5)
                         button(f).PerformClick()
                         Assert.Equal(before, Snapshot())
                     End Sub)
        Next
        ' With a pending tick, OK saves it just as Apply would.
        WithForm(Sub(f)
                     Tick(f.CheckSM, 5)
                     f.BtnOK.PerformClick()
                 End Sub)
        Assert.Equal(1, Value(Registry.CurrentUser, Policies & "Explorer", "NoSetTaskbar"))
    End Sub
End Class
