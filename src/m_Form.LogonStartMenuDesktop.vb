' Loads and saves the form's logon, Start menu and desktop options as registry values. Each Get
' routine sets checklist items and text from what hKey.Get_Value reports. Its Set routine turns
' the same item indices back into writes or deletions through hKey. Each checklist index is bound
' to one value name, so an item's position must match in the getter and its setter. The first
' argument to hKey lines up with the hive opened directly beside it: 1 with CurrentUser, 2 with
' LocalMachine and 3 with Users. Getters need to run before setters; otherwise the setters write
' or delete values based on lists that were never loaded.
Imports Microsoft.Win32
Partial Public Class m_Form
    Inherits System.Windows.Forms.Form

    'Keys

#Region "Logon"

    ''' <summary>
    ''' Fills txtLogon and the eight CheckLogon items. The test differs per item: some are checked
    ''' on "YES", some on "NO", and two use compound tests, so a new item's test must match what
    ''' mSetLogon writes for that index.
    ''' </summary>
    Private Sub mGetLogon()
        ' The prompt is copied only when Get_Value does not report "NULL"; otherwise txtLogon
        ' keeps the text it already had. The value itself is read straight from LocalMachine, the
        ' hive this code pairs with selector 2.
        If hKey.Get_Value(2, KEY_LOGON, "LogonPrompt") <> "NULL" Then
            txtLogon.Text = Registry.LocalMachine.OpenSubKey(KEY_LOGON).GetValue("LogonPrompt")
        End If
        ' Item 0 is the inverse of DontDisplayLastUserName: it is checked for any result other
        ' than "YES" or "TWO". That is why mSetLogon writes 0 when it is checked and 1 when it is
        ' not.
        CheckLogon.SetItemChecked(0, hKey.Get_Value(1, KEY_SYSTEM, "DontDisplayLastUserName") <> "YES" And hKey.Get_Value(1, KEY_SYSTEM, "DontDisplayLastUserName") <> "TWO")
        CheckLogon.SetItemChecked(1, hKey.Get_Value(2, KEY_LOGON, "ShutdownWithoutLogon") = "YES")
        ' Item 2 is checked on "NO", matching mSetLogon writing 0 for a checked item and 1
        ' otherwise.
        CheckLogon.SetItemChecked(2, hKey.Get_Value(2, KEY_LOGON, "LogonType") = "NO")
        ' Item 3 reads the .DEFAULT profile under Users. This code only ever checks it; when the
        ' value is absent or not "NO", the item keeps its current state.
        If Not Registry.Users.OpenSubKey(".DEFAULT\Control Panel\Desktop").GetValue("ScreenSaveActive") Is Nothing Then
            If hKey.Get_Value(3, ".DEFAULT\Control Panel\Desktop", "ScreenSaveActive") = "NO" Then CheckLogon.SetItemChecked(3, True)
        End If
        ' A "NULL" result also counts as checked, so the item starts checked unless Get_Value
        ' reports something other than "YES" or "NULL"; mSetLogon then always writes an explicit 1
        ' or 0.
        CheckLogon.SetItemChecked(4, hKey.Get_Value(2, KEY_LOGON, "DisableCAD") = "YES" Or hKey.Get_Value(2, KEY_LOGON, "DisableCAD") = "NULL")
        CheckLogon.SetItemChecked(5, hKey.Get_Value(2, KEY_LOGON, "IgnoreShiftOverride") = "YES")
        CheckLogon.SetItemChecked(6, hKey.Get_Value(2, KEY_LOGON, "ForceUnlockLogon") = "YES")
        CheckLogon.SetItemChecked(7, hKey.Get_Value(2, KEY_NETWORK, "AlphanumPwds") = "YES")
    End Sub
    ''' <summary>
    ''' Writes every logon option back in index order. Unlike the Start menu setters, nothing is
    ''' deleted: each item always stores an explicit 0 or 1. ShutdownWithoutLogon, ScreenSaveActive
    ''' and ForceUnlockLogon go through Set_TextValue as the strings "1" and "0", and the rest go
    ''' through Set_NumValue.
    ''' </summary>
    Private Sub mSetLogon()
        ' An empty box skips the write, so an existing LogonPrompt cannot be cleared from this
        ' form; any non-empty text replaces it.
        If txtLogon.Text <> "" Then hKey.Set_TextValue(2, KEY_LOGON, "LogonPrompt", txtLogon.Text)
        ' Inverted sense: a checked item 0 stores 0 and an unchecked one stores 1, undoing the
        ' inversion applied in mGetLogon.
        If Not CheckLogon.GetItemChecked(0) = True Then
            hKey.Set_NumValue(1, KEY_SYSTEM, "DontDisplayLastUserName", 1)
        Else
            hKey.Set_NumValue(1, KEY_SYSTEM, "DontDisplayLastUserName", 0)
        End If
        If CheckLogon.GetItemChecked(1) = True Then
            hKey.Set_TextValue(2, KEY_LOGON, "ShutdownWithoutLogon", "1")
        Else
            hKey.Set_TextValue(2, KEY_LOGON, "ShutdownWithoutLogon", "0")
        End If
        If CheckLogon.GetItemChecked(2) = True Then
            hKey.Set_NumValue(2, KEY_LOGON, "LogonType", 0)
        Else
            hKey.Set_NumValue(2, KEY_LOGON, "LogonType", 1)
        End If
        ' Targets the .DEFAULT profile under Users (selector 3), the same place mGetLogon read it
        ' from. A checked item stores the text "0".
        If CheckLogon.GetItemChecked(3) = True Then
            hKey.Set_TextValue(3, ".DEFAULT\Control Panel\Desktop", "ScreenSaveActive", "0")
        Else
            hKey.Set_TextValue(3, ".DEFAULT\Control Panel\Desktop", "ScreenSaveActive", "1")
        End If
        If CheckLogon.GetItemChecked(4) = True Then
            hKey.Set_NumValue(2, KEY_LOGON, "DisableCAD", 1)
        Else
            hKey.Set_NumValue(2, KEY_LOGON, "DisableCAD", 0)
        End If
        If CheckLogon.GetItemChecked(5) = True Then
            hKey.Set_NumValue(2, KEY_LOGON, "IgnoreShiftOverride", 1)
        Else
            hKey.Set_NumValue(2, KEY_LOGON, "IgnoreShiftOverride", 0)
        End If
        If CheckLogon.GetItemChecked(6) = True Then
            hKey.Set_TextValue(2, KEY_LOGON, "ForceUnlockLogon", "1")
        Else
            hKey.Set_TextValue(2, KEY_LOGON, "ForceUnlockLogon", "0")
        End If
        ' AlphanumPwds lives under KEY_NETWORK, not KEY_LOGON, even though it sits in the same
        ' checklist.
        If CheckLogon.GetItemChecked(7) = True Then
            hKey.Set_NumValue(2, KEY_NETWORK, "AlphanumPwds", 1)
        Else
            hKey.Set_NumValue(2, KEY_NETWORK, "AlphanumPwds", 0)
        End If
    End Sub

#End Region

#Region "Start Menu"

    ''' <summary>
    ''' Sets the sixteen CheckSMXP items. Values under KEY_EXPLORER are checked on "YES" and those
    ''' under KEY_ADVANCED on "NO", matching mSetSMXP, which writes 1 and 0 respectively for checked
    ''' items.
    ''' </summary>
    Private Sub GetSMXP()
        CheckSMXP.SetItemChecked(0, hKey.Get_Value(1, KEY_EXPLORER, "NoStartMenuMorePrograms") = "YES")
        CheckSMXP.SetItemChecked(1, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowRun") = "NO")
        CheckSMXP.SetItemChecked(2, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowHelp") = "NO")
        CheckSMXP.SetItemChecked(3, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowSearch") = "NO")
        ' StartMenuFavorites is also item 11 of CheckSM. Both lists read and write the same value,
        ' so mSetFinish gives both items the user's change before either setter runs.
        CheckSMXP.SetItemChecked(4, hKey.Get_Value(1, KEY_ADVANCED, "StartMenuFavorites") = "NO")
        CheckSMXP.SetItemChecked(5, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowMyDocs") = "NO")
        CheckSMXP.SetItemChecked(6, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowMyPics") = "NO")
        CheckSMXP.SetItemChecked(7, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowMyMusic") = "NO")
        CheckSMXP.SetItemChecked(8, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowNetConn") = "NO")
        CheckSMXP.SetItemChecked(9, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowNetPlaces") = "NO")
        CheckSMXP.SetItemChecked(10, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowRecentDocs") = "NO")
        CheckSMXP.SetItemChecked(11, hKey.Get_Value(1, KEY_ADVANCED, "Start_ShowPrinters") = "NO")
        CheckSMXP.SetItemChecked(12, hKey.Get_Value(1, KEY_EXPLORER, "NoStartMenuMFUprogramsList") = "YES")
        CheckSMXP.SetItemChecked(13, hKey.Get_Value(1, KEY_EXPLORER, "NoStartMenuPinnedList") = "YES")
        CheckSMXP.SetItemChecked(14, hKey.Get_Value(1, KEY_EXPLORER, "NoUserNameInStartMenu") = "YES")
        CheckSMXP.SetItemChecked(15, hKey.Get_Value(1, KEY_ADVANCED, "Start_EnableDragDrop") = "NO")
    End Sub
    ''' <summary>
    ''' Each checked item writes one value: 1 under KEY_EXPLORER or 0 under KEY_ADVANCED. Each
    ''' unchecked item deletes the value instead of writing the opposite number. Example: checking
    ''' item 1 stores Start_ShowRun = 0; unchecking it later removes Start_ShowRun rather than
    ''' storing 1.
    ''' </summary>
    Private Sub mSetSMXP()
        If CheckSMXP.GetItemChecked(0) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoStartMenuMorePrograms", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoStartMenuMorePrograms")
        End If
        If CheckSMXP.GetItemChecked(1) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowRun", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowRun")
        End If
        If CheckSMXP.GetItemChecked(2) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowHelp", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowHelp")
        End If
        If CheckSMXP.GetItemChecked(3) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowSearch", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowSearch")
        End If
        ' If this item and CheckSM item 11 ever disagree, the setter that runs last decides
        ' whether StartMenuFavorites is written or deleted.
        If CheckSMXP.GetItemChecked(4) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "StartMenuFavorites", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "StartMenuFavorites")
        End If
        If CheckSMXP.GetItemChecked(5) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowMyDocs", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowMyDocs")
        End If
        If CheckSMXP.GetItemChecked(6) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowMyPics", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowMyPics")
        End If
        If CheckSMXP.GetItemChecked(7) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowMyMusic", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowMyMusic")
        End If
        If CheckSMXP.GetItemChecked(8) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowNetConn", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowNetConn")
        End If
        If CheckSMXP.GetItemChecked(9) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowNetPlaces", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowNetPlaces")
        End If
        If CheckSMXP.GetItemChecked(10) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowRecentDocs", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowRecentDocs")
        End If
        If CheckSMXP.GetItemChecked(11) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_ShowPrinters", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_ShowPrinters")
        End If
        If CheckSMXP.GetItemChecked(12) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoStartMenuMFUprogramsList", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoStartMenuMFUprogramsList")
        End If
        If CheckSMXP.GetItemChecked(13) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoStartMenuPinnedList", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoStartMenuPinnedList")
        End If
        If CheckSMXP.GetItemChecked(14) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoUserNameInStartMenu", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoUserNameInStartMenu")
        End If
        If CheckSMXP.GetItemChecked(15) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "Start_EnableDragDrop", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "Start_EnableDragDrop")
        End If
    End Sub
    ''' <summary>
    ''' Sets the seventeen CheckSM items with the same convention as GetSMXP: "YES" for values under
    ''' KEY_EXPLORER and "NO" for values under KEY_ADVANCED.
    ''' </summary>
    Private Sub mGetSM()
        CheckSM.SetItemChecked(0, hKey.Get_Value(1, KEY_EXPLORER, "NoClose") = "YES")
        CheckSM.SetItemChecked(1, hKey.Get_Value(1, KEY_ADVANCED, "StartMenuLogOff") = "NO")
        CheckSM.SetItemChecked(2, hKey.Get_Value(1, KEY_ADVANCED, "StartMenuRun") = "NO")
        CheckSM.SetItemChecked(3, hKey.Get_Value(1, KEY_EXPLORER, "NoSMHelp") = "YES")
        CheckSM.SetItemChecked(4, hKey.Get_Value(1, KEY_EXPLORER, "NoFind") = "YES")
        CheckSM.SetItemChecked(5, hKey.Get_Value(1, KEY_EXPLORER, "NoSetTaskbar") = "YES")
        CheckSM.SetItemChecked(6, hKey.Get_Value(1, KEY_EXPLORER, "NoSetFolders") = "YES")
        CheckSM.SetItemChecked(7, hKey.Get_Value(1, KEY_EXPLORER, "NoRecentDocsMenu") = "YES")
        CheckSM.SetItemChecked(8, hKey.Get_Value(1, KEY_EXPLORER, "NoSMMyDocs") = "YES")
        CheckSM.SetItemChecked(9, hKey.Get_Value(1, KEY_EXPLORER, "NoSMMyPictures") = "YES")
        CheckSM.SetItemChecked(10, hKey.Get_Value(1, KEY_EXPLORER, "NoSMMyMusic") = "YES")
        CheckSM.SetItemChecked(11, hKey.Get_Value(1, KEY_ADVANCED, "StartMenuFavorites") = "NO")
        CheckSM.SetItemChecked(12, hKey.Get_Value(1, KEY_EXPLORER, "NoStartMenuSubFolders") = "YES")
        CheckSM.SetItemChecked(13, hKey.Get_Value(1, KEY_ADVANCED, "TaskbarSizeMove") = "NO")
        CheckSM.SetItemChecked(14, hKey.Get_Value(1, KEY_EXPLORER, "NoToolbarsOnTaskbar") = "YES")
        CheckSM.SetItemChecked(15, hKey.Get_Value(1, KEY_EXPLORER, "NoTrayContextMenu") = "YES")
        CheckSM.SetItemChecked(16, hKey.Get_Value(1, KEY_ADVANCED, "StartMenuChange") = "NO")
    End Sub
    ''' <summary>
    ''' Uses the same write-or-delete scheme as mSetSMXP, index for index with mGetSM. A checked
    ''' item stores 1 under KEY_EXPLORER or 0 under KEY_ADVANCED, and an unchecked item removes the
    ''' value.
    ''' </summary>
    Private Sub mSetSM()
        If CheckSM.GetItemChecked(0) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoClose", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoClose")
        End If
        ' StartMenuLogOff and StartMenuRun are KEY_ADVANCED values, so a checked item stores 0,
        ' not 1.
        If CheckSM.GetItemChecked(1) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "StartMenuLogOff", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "StartMenuLogOff")
        End If
        If CheckSM.GetItemChecked(2) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "StartMenuRun", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "StartMenuRun")
        End If
        If CheckSM.GetItemChecked(3) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSMHelp", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSMHelp")
        End If
        If CheckSM.GetItemChecked(4) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoFind", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoFind")
        End If
        If CheckSM.GetItemChecked(5) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSetTaskbar", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSetTaskbar")
        End If
        If CheckSM.GetItemChecked(6) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSetFolders", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSetFolders")
        End If
        If CheckSM.GetItemChecked(7) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoRecentDocsMenu", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoRecentDocsMenu")
        End If
        If CheckSM.GetItemChecked(8) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSMMyDocs", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSMMyDocs")
        End If
        If CheckSM.GetItemChecked(9) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSMMyPictures", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSMMyPictures")
        End If
        If CheckSM.GetItemChecked(10) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSMMyMusic", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSMMyMusic")
        End If
        If CheckSM.GetItemChecked(11) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "StartMenuFavorites", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "StartMenuFavorites")
        End If
        If CheckSM.GetItemChecked(12) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoStartMenuSubFolders", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoStartMenuSubFolders")
        End If
        If CheckSM.GetItemChecked(13) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "TaskbarSizeMove", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "TaskbarSizeMove")
        End If
        If CheckSM.GetItemChecked(14) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoToolbarsOnTaskbar", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoToolbarsOnTaskbar")
        End If
        If CheckSM.GetItemChecked(15) = True Then
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoTrayContextMenu", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoTrayContextMenu")
        End If
        If CheckSM.GetItemChecked(16) = True Then
            hKey.Set_NumValue(1, KEY_ADVANCED, "StartMenuChange", 0)
        Else
            hKey.Delete_Value(1, KEY_ADVANCED, "StartMenuChange")
        End If
    End Sub

#End Region

#Region "NonEnum"

    ''' <summary>
    ''' Loads the menu delay and the desktop checklist. It does more than read: when a
    ''' HideDesktopIcons subkey exists, it also deletes some values under KEY_NONENUM during the
    ''' load.
    ''' </summary>
    Private Sub mGetDesktop()
        ' MenuSpeed and lblSpeed are updated only when a value exists; otherwise both keep the
        ' values they already had.
        If hKey.Get_Value(1, KEY_MENU, "MenuShowDelay") <> "NULL" Then
            ' Val takes the leading number of the stored value and CInt rounds it. For example,
            ' "400" gives 400 and the label then reads "Sau 400 ms".
            MenuSpeed.Value = CInt(Val(Registry.CurrentUser.OpenSubKey(KEY_MENU).GetValue("MenuShowDelay")))
            lblSpeed.Text = "Sau " & MenuSpeed.Value.ToString & " ms"
        End If
        ' This branch decides where the first four items are read from: KEY_DESKCLASSIC when the
        ' HideDesktopIcons subkey exists under KEY_EXP, and KEY_NONENUM otherwise.
        If Not Registry.CurrentUser.OpenSubKey(KEY_EXP).OpenSubKey("HideDesktopIcons") Is Nothing Then
            CheckDesktop.SetItemChecked(0, hKey.Get_Value(1, KEY_DESKCLASSIC, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}") = "YES")
            CheckDesktop.SetItemChecked(1, hKey.Get_Value(1, KEY_DESKCLASSIC, "{450D8FBA-AD25-11D0-98A8-0800361B1103}") = "YES")
            CheckDesktop.SetItemChecked(2, hKey.Get_Value(1, KEY_DESKCLASSIC, "{208D2C60-3AEA-1069-A2D7-08002B30309D}") = "YES")
            CheckDesktop.SetItemChecked(3, hKey.Get_Value(1, KEY_DESKCLASSIC, "{871C5380-42A0-1069-A2EA-08002B30309D}") = "YES")
            ' Three of the four GUID values are removed from KEY_NONENUM if present, and the key
            ' is opened writable for each removal. The GUID behind item 2 is left in place. This
            ' runs on every load that takes this branch.
            If hKey.Get_Value(1, KEY_NONENUM, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}") <> "NULL" Then Registry.CurrentUser.OpenSubKey(KEY_NONENUM, True).DeleteValue("{20D04FE0-3AEA-1069-A2D8-08002B30309D}")
            If hKey.Get_Value(1, KEY_NONENUM, "{450D8FBA-AD25-11D0-98A8-0800361B1103}") <> "NULL" Then Registry.CurrentUser.OpenSubKey(KEY_NONENUM, True).DeleteValue("{450D8FBA-AD25-11D0-98A8-0800361B1103}")
            If hKey.Get_Value(1, KEY_NONENUM, "{871C5380-42A0-1069-A2EA-08002B30309D}") <> "NULL" Then Registry.CurrentUser.OpenSubKey(KEY_NONENUM, True).DeleteValue("{871C5380-42A0-1069-A2EA-08002B30309D}")
        Else
            CheckDesktop.SetItemChecked(0, hKey.Get_Value(1, KEY_NONENUM, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}") = "YES")
            CheckDesktop.SetItemChecked(1, hKey.Get_Value(1, KEY_NONENUM, "{450D8FBA-AD25-11D0-98A8-0800361B1103}") = "YES")
            CheckDesktop.SetItemChecked(2, hKey.Get_Value(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}") = "YES")
            CheckDesktop.SetItemChecked(3, hKey.Get_Value(1, KEY_NONENUM, "{871C5380-42A0-1069-A2EA-08002B30309D}") = "YES")
        End If
        ' Item 4 is always read from KEY_NONENUM, whichever branch ran above.
        CheckDesktop.SetItemChecked(4, hKey.Get_Value(1, KEY_NONENUM, "{645FF040-5081-101B-9F08-00AA002F954E}") = "YES")
        ' PaintDesktopVersion under KEY_DESK is checked on "YES", like the other values tested
        ' that way.
        CheckDesktop.SetItemChecked(5, hKey.Get_Value(1, KEY_DESK, "PaintDesktopVersion") = "YES")
        ' Reads ClassesRoot directly and checks item 6 only when SortOrderIndex compares equal to
        ' 72. The comparison is made at run time against the raw registry object, not against a
        ' Get_Value string.
        CheckDesktop.SetItemChecked(6, Registry.ClassesRoot.OpenSubKey(KEY_SORT).GetValue("SortOrderIndex") = 72)
    End Sub

#End Region

End Class
