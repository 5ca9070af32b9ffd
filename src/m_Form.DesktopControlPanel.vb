' Reads and writes registry settings behind several check lists on the form: desktop icons,
' Control Panel applets, Control Panel page restrictions and browser toolbar buttons. The getters
' fill a list from the registry, and the setters write each item's checked state back by its index
' in that list. A checked item usually sets a value to 1 and an unchecked one deletes it, but the
' Control Panel list inverts this, so checked means shown. mGetFirst makes sure two shell keys
' exist, then runs every getter in a fixed order and switches the action buttons off. Index
' positions are the contract between each getter and setter, so adding or reordering list items
' means changing both.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.IO

Partial Public Class m_Form
    Inherits System.Windows.Forms.Form
#Region "Khai bao bien KEY"
    ''' <summary>
    ''' Opened under HKEY_CURRENT_USER. Its value names are applet file names, and a value of "No"
    ''' marks an applet as unticked; GetControl reads it and SetControl writes it.
    ''' </summary>
    Private Const KEY_CONTROL As String = "Control Panel\don't load"
    Private Const KEY_UNINSTALL As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Uninstall"
    ''' <summary>
    ''' This key and KEY_DESKCLASSIC are always written as a pair by mSetDesktop, so both start-menu
    ''' layouts get the same icon state.
    ''' </summary>
    Private Const KEY_DESKXP As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\HideDesktopIcons\NewStartPanel"
    Private Const KEY_DESKCLASSIC As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\HideDesktopIcons\ClassicStartMenu"
    ''' <summary>
    ''' Unlike the other keys here, this one is opened under HKEY_CLASSES_ROOT. Its CLSID is the
    ''' same one that desktop item 1 hides.
    ''' </summary>
    Private Const KEY_SORT As String = "CLSID\{450D8FBA-AD25-11D0-98A8-0800361B1103}"
#End Region

    ''' <summary>
    ''' Writes the desktop tab back to the registry: the menu delay first, then icon items 0 to 3
    ''' into one of two key layouts, then items 4 to 6, which are written the same way whichever
    ''' layout is used.
    ''' </summary>
    Private Sub mSetDesktop()

        ' The slider's integer is stored as text, so a value of 400 is written as "400".
        hKey.Set_TextValue(1, KEY_MENU, "MenuShowDelay", MenuSpeed.Value.ToString)

        ' The branch depends only on whether a HideDesktopIcons subkey exists under KEY_EXP in
        ' HKCU. When it does, items 0 to 3 go into both of its subkeys; otherwise they go into
        ' KEY_NONENUM alone.
        If Registry.CurrentUser.OpenSubKey(KEY_EXP).OpenSubKey("HideDesktopIcons") IsNot Nothing Then
            If CheckDesktop.GetItemChecked(0) Then
                ' Checked writes 1 under the CLSID name. Unchecked deletes the value instead of
                ' writing 0, so a cleared item leaves nothing behind in either key.
                hKey.Set_NumValue(1, KEY_DESKXP, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}", 1)
                hKey.Set_NumValue(1, KEY_DESKCLASSIC, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}", 1)
            Else
                hKey.Delete_Value(1, KEY_DESKXP, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}")
                hKey.Delete_Value(1, KEY_DESKCLASSIC, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}")
            End If
            If CheckDesktop.GetItemChecked(1) Then
                hKey.Set_NumValue(1, KEY_DESKXP, "{450D8FBA-AD25-11D0-98A8-0800361B1103}", 1)
                hKey.Set_NumValue(1, KEY_DESKCLASSIC, "{450D8FBA-AD25-11D0-98A8-0800361B1103}", 1)
            Else
                hKey.Delete_Value(1, KEY_DESKXP, "{450D8FBA-AD25-11D0-98A8-0800361B1103}")
                hKey.Delete_Value(1, KEY_DESKCLASSIC, "{450D8FBA-AD25-11D0-98A8-0800361B1103}")
            End If
            If CheckDesktop.GetItemChecked(2) Then
                hKey.Set_NumValue(1, KEY_DESKXP, "{208D2C60-3AEA-1069-A2D7-08002B30309D}", 1)
                hKey.Set_NumValue(1, KEY_DESKCLASSIC, "{208D2C60-3AEA-1069-A2D7-08002B30309D}", 1)
            Else
                hKey.Delete_Value(1, KEY_DESKXP, "{208D2C60-3AEA-1069-A2D7-08002B30309D}")
                hKey.Delete_Value(1, KEY_DESKCLASSIC, "{208D2C60-3AEA-1069-A2D7-08002B30309D}")
            End If
            If CheckDesktop.GetItemChecked(3) Then
                hKey.Set_NumValue(1, KEY_DESKXP, "{871C5380-42A0-1069-A2EA-08002B30309D}", 1)
                hKey.Set_NumValue(1, KEY_DESKCLASSIC, "{871C5380-42A0-1069-A2EA-08002B30309D}", 1)
            Else
                hKey.Delete_Value(1, KEY_DESKXP, "{871C5380-42A0-1069-A2EA-08002B30309D}")
                hKey.Delete_Value(1, KEY_DESKCLASSIC, "{871C5380-42A0-1069-A2EA-08002B30309D}")
            End If
        Else
            ' Item 2 shares its NonEnum value with My Computer item 4, whose setter runs later.
            mSyncShared(CheckDesktop, 2, CheckComputer, 4, hKey.Get_Value(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}") = "YES")
            ' The read passed to mSyncShared above happens before item 2's value is rewritten
            ' here, so it sees the value as it stood before this apply.
            If CheckDesktop.GetItemChecked(0) Then
                hKey.Set_NumValue(1, KEY_NONENUM, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}", 1)
            Else
                hKey.Delete_Value(1, KEY_NONENUM, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}")
            End If
            If CheckDesktop.GetItemChecked(1) Then
                hKey.Set_NumValue(1, KEY_NONENUM, "{450D8FBA-AD25-11D0-98A8-0800361B1103}", 1)
            Else
                hKey.Delete_Value(1, KEY_NONENUM, "{450D8FBA-AD25-11D0-98A8-0800361B1103}")
            End If
            If CheckDesktop.GetItemChecked(2) Then
                hKey.Set_NumValue(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}", 1)
            Else
                hKey.Delete_Value(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}")
            End If
            If CheckDesktop.GetItemChecked(3) Then
                hKey.Set_NumValue(1, KEY_NONENUM, "{871C5380-42A0-1069-A2EA-08002B30309D}", 1)
            Else
                hKey.Delete_Value(1, KEY_NONENUM, "{871C5380-42A0-1069-A2EA-08002B30309D}")
            End If
        End If
        ' Item 4 sits outside the branch, so its CLSID always goes to KEY_NONENUM whichever key
        ' layout exists.
        If CheckDesktop.GetItemChecked(4) Then
            hKey.Set_NumValue(1, KEY_NONENUM, "{645FF040-5081-101B-9F08-00AA002F954E}", 1)
        Else
            hKey.Delete_Value(1, KEY_NONENUM, "{645FF040-5081-101B-9F08-00AA002F954E}")
        End If
        If CheckDesktop.GetItemChecked(5) Then
            ' PaintDesktopVersion lives under KEY_DESK and follows the same rule: 1 when checked,
            ' deleted when not.
            hKey.Set_NumValue(1, KEY_DESK, "PaintDesktopVersion", 1)
        Else
            hKey.Delete_Value(1, KEY_DESK, "PaintDesktopVersion")
        End If
        If CheckDesktop.GetItemChecked(6) Then
            ' The class key is opened for writing, and SortOrderIndex is set as an integer in both
            ' states, 72 when checked and 84 when not. Unlike the other items, unchecking never
            ' deletes anything here.
            Registry.ClassesRoot.OpenSubKey(KEY_SORT, True).SetValue("SortOrderIndex", 72)
        Else
            Registry.ClassesRoot.OpenSubKey(KEY_SORT, True).SetValue("SortOrderIndex", 84)
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds CheckControl from scratch. Indexes 0 to 7 are fixed items that SetControl addresses
    ''' by number. Everything from index 8 on is an applet found in three sources: the system
    ''' folder, the HKCU MMCPL values and the HKLM Cpls values. The order of these adds must stay in
    ''' step with SetControl.
    ''' </summary>
    Private Sub GetControl()
        CheckControl.Items.Clear()
        ' Polarity is the reverse of the other lists: a fixed item is checked, meaning shown,
        ' unless its KEY_NONENUM value reads "YES". SetControl writes the matching inverse.
        CheckControl.Items.Add("Administartor Tools", hKey.Get_Value(1, KEY_NONENUM, "{D20EA4E1-3957-11d2-A40B-0C5020524153}") <> "YES")
        CheckControl.Items.Add("Folder Options", hKey.Get_Value(1, KEY_NONENUM, "{6DFD7C5C-2451-11d3-A299-00C04F8EF6AF}") <> "YES")
        CheckControl.Items.Add("Fonts", hKey.Get_Value(1, KEY_NONENUM, "{D20EA4E1-3957-11d2-A40B-0C5020524152}") <> "YES")
        CheckControl.Items.Add("Network Connections", hKey.Get_Value(1, KEY_NONENUM, "{7007ACC7-3202-11D1-AAD2-00805FC1270E}") <> "YES")
        CheckControl.Items.Add("Printers and Faxes", hKey.Get_Value(1, KEY_NONENUM, "{2227A280-3AEA-1069-A2DE-08002B30309D}") <> "YES")
        CheckControl.Items.Add("Scanners and Cameras", hKey.Get_Value(1, KEY_NONENUM, "{E211B736-43FD-11D1-9EFB-0000F8757FCD}") <> "YES")
        CheckControl.Items.Add("Scheduled Task", hKey.Get_Value(1, KEY_NONENUM, "{D6277990-4C6A-11CF-8D87-00AA0060F5BF}") <> "YES")
        CheckControl.Items.Add("Taskbar and Start Menu", hKey.Get_Value(1, KEY_NONENUM, "{0DF44EAA-FF21-4412-828E-260A8728E7F1}") <> "YES")

        Dim mCpl As String
        Dim aCpl() As String
        Dim mCplDesc As String

        Dim mSystemDir As String = System.Environment.SystemDirectory
        ' Mono has no system folder (SystemDirectory is ""), so its applets are skipped there.
        aCpl = If(mSystemDir = "", New String() {}, System.IO.Directory.GetFiles(mSystemDir, "*.cpl"))
        ' Every .cpl file is added checked here; whether it should be unchecked is decided by the
        ' final loop from KEY_CONTROL.
        For Each strA As String In aCpl
            ' LastIndexOf is 0-based while Mid is 1-based, hence the +2. For
            ' "C:\Windows\system32\desk.cpl" the last backslash is at index 19, so Mid starts at
            ' position 21 and gives "desk.cpl". A path with no backslash gives -1 + 2 = 1, which
            ' keeps the whole string.
            mCpl = Mid(strA, strA.LastIndexOf("\") + 2)
            mCplDesc = FileVersionInfo.GetVersionInfo(strA).FileDescription
            ' SetControl and the loop below both rely on this "name  --  description" format to
            ' split the name back out. A file with no description gives "name  --  ".
            mCpl = mCpl & "  --  " & mCplDesc
            CheckControl.Items.Add(mCpl, True)
        Next
        Dim mMMCPLDesc As String
        Dim mMMCPL As String
        Dim mMMCPLPath As String
        Dim cMMCPL() As String
        ' Each MMCPL value holds a full applet path. Only the part after the last backslash or
        ' forward slash is shown, and the file's own version description supplies the text after
        ' "--".
        If Registry.CurrentUser.OpenSubKey("Control Panel").OpenSubKey("MMCPL") IsNot Nothing Then
            cMMCPL = Registry.CurrentUser.OpenSubKey("Control Panel\MMCPL").GetValueNames
            For Each strO As String In cMMCPL
                mMMCPLPath = CStr(Registry.CurrentUser.OpenSubKey("Control Panel\MMCPL").GetValue(strO))
                mMMCPL = Mid(mMMCPLPath, mMMCPLPath.LastIndexOfAny("\/".ToCharArray()) + 2)
                mMMCPLDesc = FileVersionInfo.GetVersionInfo(mMMCPLPath).FileDescription
                mMMCPL = mMMCPL & "  --  " & mMMCPLDesc
                CheckControl.Items.Add(mMMCPL, True)
            Next
        End If

        Dim cControlPanel() As String
        Dim mControlPanel As String
        Dim mControlPanelName As String
        Dim mControlPanelCpl As String
        Dim mControlPanelCplDesc As String
        ' Same handling as the MMCPL block, but the values come from the machine-wide Cpls key
        ' under HKEY_LOCAL_MACHINE, so these entries are listed for every user.
        If Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Control Panel").OpenSubKey("Cpls") IsNot Nothing Then
            cControlPanel = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Control Panel\Cpls").GetValueNames
            For Each strC As String In cControlPanel
                mControlPanelCpl = CStr(Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Control Panel\Cpls").GetValue(strC))
                mControlPanel = Mid(mControlPanelCpl, mControlPanelCpl.LastIndexOfAny("\/".ToCharArray()) + 2)
                mControlPanelCplDesc = FileVersionInfo.GetVersionInfo(mControlPanelCpl).FileDescription
                mControlPanel = mControlPanel & "  --  " & mControlPanelCplDesc
                CheckControl.Items.Add(mControlPanel, True)
            Next
        End If

        Dim intI As Byte
        ' Starting at 8 skips the fixed items. Each applet name is cut back out of its display
        ' text: for "desk.cpl  --  Desktop" the last "--" is at index 10, and 10 - 2 = 8
        ' characters gives "desk.cpl", which is the value name looked up in KEY_CONTROL.
        For intI = 8 To CheckControl.Items.Count - 1
            mControlPanelName = CheckControl.Items.Item(intI)
            mControlPanelName = Mid(mControlPanelName, 1, mControlPanelName.LastIndexOf("--") - 2)
            ' ToUpper makes the test case-insensitive, so "No" written by SetControl and any "NO"
            ' or "no" all untick the item. Any other value, including "YES", leaves it checked.
            If hKey.Get_Value(1, KEY_CONTROL, mControlPanelName).ToUpper = "NO" Then
                CheckControl.SetItemChecked(intI, False)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes CheckControl back. It assumes GetControl built the list, so that indexes 0 to 7 are
    ''' the fixed items in the same order and later items carry the "name  --  description" text.
    ''' </summary>
    Private Sub SetControl()
        ' Inverse polarity: checked deletes the KEY_NONENUM value so the item shows, and unchecked
        ' writes 1 to hide it, matching GetControl's test against "YES".
        If CheckControl.GetItemChecked(0) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{D20EA4E1-3957-11d2-A40B-0C5020524153}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{D20EA4E1-3957-11d2-A40B-0C5020524153}", 1)
        End If
        If CheckControl.GetItemChecked(1) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{6DFD7C5C-2451-11d3-A299-00C04F8EF6AF}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{6DFD7C5C-2451-11d3-A299-00C04F8EF6AF}", 1)
        End If
        If CheckControl.GetItemChecked(2) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{D20EA4E1-3957-11d2-A40B-0C5020524152}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{D20EA4E1-3957-11d2-A40B-0C5020524152}", 1)
        End If
        If CheckControl.GetItemChecked(3) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{7007ACC7-3202-11D1-AAD2-00805FC1270E}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{7007ACC7-3202-11D1-AAD2-00805FC1270E}", 1)
        End If
        If CheckControl.GetItemChecked(4) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{2227A280-3AEA-1069-A2DE-08002B30309D}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{2227A280-3AEA-1069-A2DE-08002B30309D}", 1)
        End If
        If CheckControl.GetItemChecked(5) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{E211B736-43FD-11D1-9EFB-0000F8757FCD}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{E211B736-43FD-11D1-9EFB-0000F8757FCD}", 1)
        End If
        If CheckControl.GetItemChecked(6) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{D6277990-4C6A-11CF-8D87-00AA0060F5BF}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{D6277990-4C6A-11CF-8D87-00AA0060F5BF}", 1)
        End If
        If CheckControl.GetItemChecked(7) Then
            hKey.Delete_Value(1, KEY_NONENUM, "{0DF44EAA-FF21-4412-828E-260A8728E7F1}")
        Else
            hKey.Set_NumValue(1, KEY_NONENUM, "{0DF44EAA-FF21-4412-828E-260A8728E7F1}", 1)
        End If
        Dim intI As Byte
        ' Each discovered applet is mapped to a KEY_CONTROL value named by its file name,
        ' recovered by the same cut as in GetControl.
        For intI = 8 To CheckControl.Items.Count - 1
            If CheckControl.GetItemChecked(intI) Then
                Dim strControlPanel As String
                strControlPanel = CheckControl.Items.Item(intI)
                strControlPanel = Mid(strControlPanel, 1, strControlPanel.LastIndexOf("--") - 2)
                ' The key is opened read-only for the check and writable only when a delete is
                ' needed. The existence check matters because RegistryKey.DeleteValue(name) throws
                ' when the value is absent.
                If Registry.CurrentUser.OpenSubKey(KEY_CONTROL).GetValue(strControlPanel) IsNot Nothing Then
                    Registry.CurrentUser.OpenSubKey(KEY_CONTROL, True).DeleteValue(strControlPanel)
                End If
                strControlPanel = Nothing
            Else
                Dim strControlPanel As String
                strControlPanel = CheckControl.Items.Item(intI)
                strControlPanel = Mid(strControlPanel, 1, strControlPanel.LastIndexOf("--") - 2)
                ' Unchecked stores the text "No", which GetControl's case-insensitive test reads
                ' back as unticked.
                hKey.Set_TextValue(1, KEY_CONTROL, strControlPanel, "No")
                strControlPanel = Nothing
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads twelve restriction flags into CheckSubControl by fixed index; mSetSubControl writes
    ''' the same indexes to the same names.
    ''' </summary>
    Private Sub mGetSubControl()
        ' An item is ticked when Get_Value returns "YES", the same polarity that mSetSubControl
        ' writes. Indexes 0 to 6 use KEY_UNINSTALL and 7 to 11 use KEY_SYSTEM.
        CheckSubControl.SetItemChecked(0, (hKey.Get_Value(1, KEY_UNINSTALL, "NoAddRemovePrograms") = "YES"))
        CheckSubControl.SetItemChecked(1, (hKey.Get_Value(1, KEY_UNINSTALL, "NoRemovePage") = "YES"))
        CheckSubControl.SetItemChecked(2, (hKey.Get_Value(1, KEY_UNINSTALL, "NoAddFromCDorFloppy") = "YES"))
        CheckSubControl.SetItemChecked(3, (hKey.Get_Value(1, KEY_UNINSTALL, "NoAddFromInternet") = "YES"))
        CheckSubControl.SetItemChecked(4, (hKey.Get_Value(1, KEY_UNINSTALL, "NoAddFromNetwork") = "YES"))
        CheckSubControl.SetItemChecked(5, (hKey.Get_Value(1, KEY_UNINSTALL, "NoAddPage") = "YES"))
        CheckSubControl.SetItemChecked(6, (hKey.Get_Value(1, KEY_UNINSTALL, "NoWindowsSetupPage") = "YES"))
        CheckSubControl.SetItemChecked(7, (hKey.Get_Value(1, KEY_SYSTEM, "NoDispAppearancePage") = "YES"))
        CheckSubControl.SetItemChecked(8, (hKey.Get_Value(1, KEY_SYSTEM, "NoThemesTab") = "YES"))
        CheckSubControl.SetItemChecked(9, (hKey.Get_Value(1, KEY_SYSTEM, "NoDispSettingsPage") = "YES"))
        CheckSubControl.SetItemChecked(10, (hKey.Get_Value(1, KEY_SYSTEM, "NoDispScrSavPage") = "YES"))
        CheckSubControl.SetItemChecked(11, (hKey.Get_Value(1, KEY_SYSTEM, "NoDispBackgroundPage") = "YES"))
    End Sub
    ''' <summary>
    ''' Mirrors mGetSubControl index for index: checked writes 1 and unchecked deletes the value.
    ''' Renaming or moving an item means changing both methods together.
    ''' </summary>
    Private Sub mSetSubControl()
        If CheckSubControl.GetItemChecked(0) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoAddRemovePrograms", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoAddRemovePrograms")
        End If
        If CheckSubControl.GetItemChecked(1) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoRemovePage", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoRemovePage")
        End If
        If CheckSubControl.GetItemChecked(2) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoAddFromCDorFloppy", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoAddFromCDorFloppy")
        End If
        If CheckSubControl.GetItemChecked(3) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoAddFromInternet", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoAddFromInternet")
        End If
        If CheckSubControl.GetItemChecked(4) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoAddFromNetwork", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoAddFromNetwork")
        End If
        If CheckSubControl.GetItemChecked(5) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoAddPage", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoAddPage")
        End If
        If CheckSubControl.GetItemChecked(6) Then
            hKey.Set_NumValue(1, KEY_UNINSTALL, "NoWindowsSetupPage", 1)
        Else
            hKey.Delete_Value(1, KEY_UNINSTALL, "NoWindowsSetupPage")
        End If
        ' From index 7 onward the values move from KEY_UNINSTALL to KEY_SYSTEM, matching the split
        ' in mGetSubControl.
        If CheckSubControl.GetItemChecked(7) Then
            hKey.Set_NumValue(1, KEY_SYSTEM, "NoDispAppearancePage", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "NoDispAppearancePage")
        End If
        If CheckSubControl.GetItemChecked(8) Then
            hKey.Set_NumValue(1, KEY_SYSTEM, "NoThemesTab", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "NoThemesTab")
        End If
        If CheckSubControl.GetItemChecked(9) Then
            hKey.Set_NumValue(1, KEY_SYSTEM, "NoDispSettingsPage", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "NoDispSettingsPage")
        End If
        If CheckSubControl.GetItemChecked(10) Then
            hKey.Set_NumValue(1, KEY_SYSTEM, "NoDispScrSavPage", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "NoDispScrSavPage")
        End If
        If CheckSubControl.GetItemChecked(11) Then
            hKey.Set_NumValue(1, KEY_SYSTEM, "NoDispBackgroundPage", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "NoDispBackgroundPage")
        End If

    End Sub
    ''' <summary>
    ''' Loads every tab of the form from the registry in a fixed order, then leaves the action
    ''' buttons disabled.
    ''' </summary>
    Private Sub mGetFirst()
        ' Creates HKCR\*\Shell and HKCR\Directory\Shell if either is missing. Each parent is
        ' reopened writable for this, so the loading pass can write to HKEY_CLASSES_ROOT, not just
        ' read it.
        If Registry.ClassesRoot.OpenSubKey("*").OpenSubKey("Shell") Is Nothing Then
            Registry.ClassesRoot.OpenSubKey("*", True).CreateSubKey("Shell")
        End If
        If Registry.ClassesRoot.OpenSubKey("Directory").OpenSubKey("Shell") Is Nothing Then
            Registry.ClassesRoot.OpenSubKey("Directory", True).CreateSubKey("Shell")
        End If
        mGetSecurity()
        mGetDesktop()
        mGetMyComputer()
        mGetDiskDrives()
        mGetExplorer()
        mGetLogon()
        mGetSM()
        GetSMXP()
        ' GetControl clears and refills CheckControl on every call, so running mGetFirst again
        ' does not duplicate applet entries.
        GetControl()
        mGetSubControl()
        mGetButtons()
        mGetMenuInternet()
        mGetIntOptions()
        mGetRun()
        mGetStartupOptions()
        ' These three buttons are switched off only after every getter has run, so the form opens
        ' with them disabled whatever the loading did to them.
        BtnApply.Enabled = False
        BtnClean.Enabled = False
        BtnDelStartup.Enabled = False
    End Sub
    ''' <summary>
    ''' This getter writes before it reads: SpecifyDefaultButtons is set to 1 under KEY_EXPLORER on
    ''' every load, even when no button is later changed.
    ''' </summary>
    Private Sub mGetButtons()
        hKey.Set_NumValue(1, KEY_EXPLORER, "SpecifyDefaultButtons", 1)
        ' Each of the 22 items, indexes 0 to 21, is checked only when its Btn_ value reads "TWO";
        ' any other string leaves it unchecked.
        CheckInternetExplorer.SetItemChecked(0, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Back") = "TWO")
        CheckInternetExplorer.SetItemChecked(1, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Forward") = "TWO")
        CheckInternetExplorer.SetItemChecked(2, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Stop") = "TWO")
        CheckInternetExplorer.SetItemChecked(3, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Refresh") = "TWO")
        CheckInternetExplorer.SetItemChecked(4, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Home") = "TWO")
        CheckInternetExplorer.SetItemChecked(5, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Search") = "TWO")
        CheckInternetExplorer.SetItemChecked(6, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Favorites") = "TWO")
        CheckInternetExplorer.SetItemChecked(7, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Folders") = "TWO")
        CheckInternetExplorer.SetItemChecked(8, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Media") = "TWO")
        CheckInternetExplorer.SetItemChecked(9, hKey.Get_Value(1, KEY_EXPLORER, "Btn_History") = "TWO")
        CheckInternetExplorer.SetItemChecked(10, hKey.Get_Value(1, KEY_EXPLORER, "Btn_FullScreens") = "TWO")
        CheckInternetExplorer.SetItemChecked(11, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Tools") = "TWO")
        CheckInternetExplorer.SetItemChecked(12, hKey.Get_Value(1, KEY_EXPLORER, "Btn_MailNews") = "TWO")
        CheckInternetExplorer.SetItemChecked(13, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Size") = "TWO")
        CheckInternetExplorer.SetItemChecked(14, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Print") = "TWO")
        CheckInternetExplorer.SetItemChecked(15, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Edit") = "TWO")
        CheckInternetExplorer.SetItemChecked(16, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Discussions") = "TWO")
        CheckInternetExplorer.SetItemChecked(17, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Cut") = "TWO")
        CheckInternetExplorer.SetItemChecked(18, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Copy") = "TWO")
        CheckInternetExplorer.SetItemChecked(19, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Paste") = "TWO")
        CheckInternetExplorer.SetItemChecked(20, hKey.Get_Value(1, KEY_EXPLORER, "Btn_Encoding") = "TWO")
        CheckInternetExplorer.SetItemChecked(21, hKey.Get_Value(1, KEY_EXPLORER, "Btn_PrintPreview") = "TWO")
    End Sub

End Class
