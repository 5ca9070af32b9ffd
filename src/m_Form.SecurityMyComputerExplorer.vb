' Mirrors Windows policy and Explorer registry settings into four checked lists and writes the
' checks back. Each mGet method reads values, mostly through hKey.Get_Value, and checks an item
' when the result matches what its mSet twin stores. Each mSet method writes a value for a checked
' item and usually deletes it for an unchecked one. Item indexes are tied to specific value names
' in both methods of a pair, so reordering a list's items means changing both. NoDrives is summed
' from AR_NUM over unchecked CheckDisk items, and mSetMyComputer reuses that same CheckDisk state
' for NoViewOnDrive.
Partial Public Class m_Form
    Inherits System.Windows.Forms.Form
    '#########################Tao cac bien va hang canh bao#################################
    Private Const KEY_EXPLORER As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
    Private Const KEY_SYSTEM As String = "Software\Microsoft\Windows\CurrentVersion\Policies\System"
    ''' <summary>
    ''' Used with first argument 2 for the network CLSID and with first argument 1 for the Recycle
    ''' Bin CLSID, so the two entries under this one path go through different hKey roots.
    ''' </summary>
    Private Const KEY_NONENUM As String = "Software\Microsoft\Windows\CurrentVersion\Policies\NonEnum"
    ''' <summary>
    ''' Differs from KEY_EXPLORER by lacking the Policies segment; only the Link value, item 4 of
    ''' CheckExplorer, is read and written under it.
    ''' </summary>
    Private Const KEY_EXP As String = "Software\Microsoft\Windows\CurrentVersion\Explorer"
    ''' <summary>
    ''' KEY_FILESYSTEM, KEY_RECYCLE and KEY_LOGON are passed only with first argument 2, unlike
    ''' KEY_EXPLORER and KEY_SYSTEM, which go with 1 in every hKey call here.
    ''' </summary>
    Private Const KEY_FILESYSTEM As String = "SYSTEM\CurrentControlSet\Control\FileSystem"
    ''' <summary>
    ''' Holds Use Search Asst as a text value; item 12 of CheckExplorer counts as checked only when
    ''' it reads back as the literal NO that mSetExplorer writes.
    ''' </summary>
    Private Const KEY_SEARCH As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\CabinetState"
    ''' <summary>
    ''' Holds the open/save dialog switches behind CheckExplorer items 13 to 15.
    ''' </summary>
    Private Const KEY_OPEN As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Comdlg32"
    Private Const KEY_RECYCLE As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\BitBucket"
    ''' <summary>
    ''' The three Allocate values under this path are stored by mSetSecurity as the strings 0, 1 or
    ''' 2, not as numbers.
    ''' </summary>
    Private Const KEY_LOGON As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"
    ''' <summary>
    ''' Value names under this path are CLSIDs; mSetMyComputer writes 1 to a name for a checked item
    ''' and deletes the name otherwise.
    ''' </summary>
    Private Const KEY_COMPUTER As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\HideMyComputerIcons"

    ''' <summary>
    ''' Items 0 to 15 and 19 are checked on a YES result, the reading that pairs with the 1
    ''' mSetSecurity writes for the same names, so the index-to-name mapping here must stay
    ''' identical to mSetSecurity.
    ''' </summary>
    Private Sub mGetSecurity() ' hien trang thai bao mat
        CheckGeneral.SetItemChecked(0, hKey.Get_Value(1, KEY_EXPLORER, "NoRun") = "YES")
        CheckGeneral.SetItemChecked(1, hKey.Get_Value(1, KEY_EXPLORER, "NoControlPanel") = "YES")
        CheckGeneral.SetItemChecked(2, hKey.Get_Value(1, KEY_EXPLORER, "NoWindowsUpdate") = "YES")
        CheckGeneral.SetItemChecked(3, hKey.Get_Value(1, KEY_SYSTEM, "NoDispCPL") = "YES")
        CheckGeneral.SetItemChecked(4, hKey.Get_Value(1, KEY_EXPLORER, "NoWinKeys") = "YES")
        CheckGeneral.SetItemChecked(5, hKey.Get_Value(1, KEY_SYSTEM, "DisableRegistryTools") = "YES")
        CheckGeneral.SetItemChecked(6, hKey.Get_Value(1, KEY_SYSTEM, "DisableTaskMgr") = "YES")
        CheckGeneral.SetItemChecked(7, hKey.Get_Value(1, KEY_EXPLORER, "NoLogOff") = "YES")
        CheckGeneral.SetItemChecked(8, hKey.Get_Value(1, KEY_EXPLORER, "NoClose") = "YES")
        CheckGeneral.SetItemChecked(9, hKey.Get_Value(1, KEY_SYSTEM, "DisableLockWorkstation") = "YES")
        CheckGeneral.SetItemChecked(10, hKey.Get_Value(1, KEY_SYSTEM, "DisableChangePassword") = "YES")
        CheckGeneral.SetItemChecked(11, hKey.Get_Value(1, KEY_EXPLORER, "NoLowDiskSpaceChecks") = "YES")
        CheckGeneral.SetItemChecked(12, hKey.Get_Value(1, KEY_EXPLORER, "DisablePersonalDirChange") = "YES")
        CheckGeneral.SetItemChecked(13, hKey.Get_Value(1, KEY_EXPLORER, "DisableMyPicturesDirChange") = "YES")
        CheckGeneral.SetItemChecked(14, hKey.Get_Value(1, KEY_EXPLORER, "DisableMyMusicDirChange") = "YES")
        CheckGeneral.SetItemChecked(15, hKey.Get_Value(1, KEY_EXPLORER, "DisableFavoritesDirChange") = "YES")
        ' Items 16 to 18 are checked when the Allocate value reads back as NO, the result that
        ' pairs with the string 0 that mSetSecurity stores for a checked item.
        If hKey.Get_Value(2, KEY_LOGON, "AllocateDASD") = "NO" And Not hKey.Get_Value(2, KEY_LOGON, "AllocateDASD") = "NULL" Then CheckGeneral.SetItemChecked(16, True)
        If hKey.Get_Value(2, KEY_LOGON, "AllocateFloppies") = "NO" And Not hKey.Get_Value(2, KEY_LOGON, "AllocateFloppies") = "NULL" Then CheckGeneral.SetItemChecked(17, True)
        If hKey.Get_Value(2, KEY_LOGON, "AllocateCDRoms") = "NO" And Not hKey.Get_Value(2, KEY_LOGON, "AllocateCDRoms") = "NULL" Then CheckGeneral.SetItemChecked(18, True)
        ' Item 19 reads KEY_EVENTLOGS with first argument 2, like the Winlogon values above, and
        ' mSetSecurity writes it the same way.
        CheckGeneral.SetItemChecked(19, hKey.Get_Value(2, KEY_EVENTLOGS, "RestrictGuestAccess") = "YES")
    End Sub
    ''' <summary>
    ''' A checked item writes the number 1 through Set_NumValue; an unchecked item deletes the value
    ''' instead of writing 0, so the setting returns to being absent.
    ''' </summary>
    Private Sub mSetSecurity() ' dat trang thai bao mat
        'Ban giao giu
        If CheckGeneral.GetItemChecked(0) = True Then 'Run         
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoRun", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoRun")
        End If
        If CheckGeneral.GetItemChecked(1) = True Then 'Control panel
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoControlPanel", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoControlPanel")
        End If
        If CheckGeneral.GetItemChecked(2) = True Then ' Update
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoWindowsUpdate", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoWindowsUpdate")
        End If
        If CheckGeneral.GetItemChecked(3) = True Then ' Display
            hKey.Set_NumValue(1, KEY_SYSTEM, "NoDispCPL", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "NoDispCPL")
        End If
        If CheckGeneral.GetItemChecked(4) = True Then ' Window key
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoWinKeys", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoWinKeys")
        End If
        If CheckGeneral.GetItemChecked(5) = True Then 'Registry
            hKey.Set_NumValue(1, KEY_SYSTEM, "DisableRegistryTools", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "DisableRegistryTools")
        End If
        If CheckGeneral.GetItemChecked(6) = True Then 'Manage Task
            hKey.Set_NumValue(1, KEY_SYSTEM, "DisableTaskMgr", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "DisableTaskMgr")
        End If
        If CheckGeneral.GetItemChecked(7) = True Then 'Log off    
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoLogOff", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoLogOff")
        End If
        If CheckGeneral.GetItemChecked(8) = True Then 'Shutdown
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoClose", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoClose")
        End If
        If CheckGeneral.GetItemChecked(9) = True Then 'Lock computer
            hKey.Set_NumValue(1, KEY_SYSTEM, "DisableLockWorkstation", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "DisableLockWorkstation")
        End If
        If CheckGeneral.GetItemChecked(10) = True Then 'Change password
            hKey.Set_NumValue(1, KEY_SYSTEM, "DisableChangePassword", 1)
        Else
            hKey.Delete_Value(1, KEY_SYSTEM, "DisableChangePassword")
        End If
        If CheckGeneral.GetItemChecked(11) = True Then 'Disable SysTray care low drives
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoLowDiskSpaceChecks", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoLowDiskSpaceChecks")
        End If
        If CheckGeneral.GetItemChecked(12) = True Then 'Disable change my documents
            hKey.Set_NumValue(1, KEY_EXPLORER, "DisablePersonalDirChange", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "DisablePersonalDirChange")
        End If
        If CheckGeneral.GetItemChecked(13) = True Then 'Disable Change my picture
            hKey.Set_NumValue(1, KEY_EXPLORER, "DisableMyPicturesDirChange", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "DisableMyPicturesDirChange")
        End If
        If CheckGeneral.GetItemChecked(14) = True Then 'Disable Change My Music
            hKey.Set_NumValue(1, KEY_EXPLORER, "DisableMyMusicDirChange", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "DisableMyMusicDirChange")
        End If
        If CheckGeneral.GetItemChecked(15) = True Then 'Disable Change Favorites Folder
            hKey.Set_NumValue(1, KEY_EXPLORER, "DisableFavoritesDirChange", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "DisableFavoritesDirChange")
        End If
        ' Unlike items 0 to 15, the Allocate values are never deleted in this method: a checked
        ' item stores the text 0, while an unchecked one stores 2 for removable drives but 1 for
        ' floppies and CD-ROMs, always through Set_TextValue.
        If CheckGeneral.GetItemChecked(16) = True Then 'Removable drives (AllocateDASD)
            hKey.Set_TextValue(2, KEY_LOGON, "AllocateDASD", "0")
        Else
            hKey.Set_TextValue(2, KEY_LOGON, "AllocateDASD", "2")
        End If
        If CheckGeneral.GetItemChecked(17) = True Then 'Floppy drives (AllocateFloppies)
            hKey.Set_TextValue(2, KEY_LOGON, "AllocateFloppies", "0")
        Else
            hKey.Set_TextValue(2, KEY_LOGON, "AllocateFloppies", "1")
        End If
        If CheckGeneral.GetItemChecked(18) = True Then 'CD-ROM drives (AllocateCDRoms)
            hKey.Set_TextValue(2, KEY_LOGON, "AllocateCDRoms", "0")
        Else
            hKey.Set_TextValue(2, KEY_LOGON, "AllocateCDRoms", "1")
        End If
        ' RestrictGuestAccess goes through first argument 2 in both this write and the read in
        ' mGetSecurity, so a change to one side must be matched on the other.
        If CheckGeneral.GetItemChecked(19) = True Then 'Restrict guest account access to event logs
            hKey.Set_NumValue(2, KEY_EVENTLOGS, "RestrictGuestAccess", 1)
        Else
            hKey.Delete_Value(2, KEY_EVENTLOGS, "RestrictGuestAccess")
        End If
    End Sub
    ''' <summary>
    ''' Starts with every CheckDisk item checked, then unchecks the items whose labels are recovered
    ''' from the NoDrives mask, so a checked item means the drive is shown.
    ''' </summary>
    Private Sub mGetDiskDrives() ' doc cac o dia dang duoc hien
        Dim Temp As Integer
        Dim HiddenLabels As String
        Dim j As Integer
        Dim DriveMask As Integer
        Dim k As Byte

        ' k is a Byte, so the list must stay within the range that counter can step through.
        For k = 0 To CheckDisk.Items.Count - 1
            CheckDisk.SetItemChecked(k, True) ' match checkbox
        Next
        'noi dung
        DriveMask = 0
        ' GetValue gives Nothing for a missing value or key and IsNumeric(Nothing) is False, so with
        ' no NoDrives value the mask stays 0 and every drive remains checked.
        If IsNumeric(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_EXPLORER)?.GetValue("NoDrives")) Then DriveMask = CInt(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_EXPLORER).GetValue("NoDrives"))

        HiddenLabels = ""
        j = 0
        ' Peels off one drive per pass: the inner loop finds the first AR_NUM entry larger than
        ' the remaining mask, subtracts the entry just before it and appends that entry's
        ' AR_DISKLABEL, until the mask reaches 0.
        Do While DriveMask > 0
            ' A mask of &H3FFFFFF or more, the value with the low 26 bits all set, is taken as all
            ' 26 labels hidden, and the decomposition is skipped.
            If DriveMask >= &H3FFFFFF Then
                For Temp = 0 To 25
                    HiddenLabels &= AR_DISKLABEL(Temp)
                Next
                Exit Do
            End If
            ' The lookup needs AR_NUM ascending, with each entry larger than the sum of all
            ' entries below it, for a sum from mSetDiskDrives to split back uniquely. For example,
            ' a mask of AR_NUM(0)+AR_NUM(2) stops the first pass at j = 3, removes AR_NUM(2) and
            ' adds label 2. The second pass then stops at j = 1 and removes AR_NUM(0).
            For j = 0 To 26
                If DriveMask < AR_NUM(j) Then
                    DriveMask = DriveMask - AR_NUM(j - 1)
                    HiddenLabels &= AR_DISKLABEL(j - 1)
                    Exit For
                End If
            Next
        Loop
        For Temp = 0 To CheckDisk.Items.Count - 1
            ' Matching is a case-sensitive substring search of the item text within the joined
            ' labels, so each item's text must appear exactly as written in AR_DISKLABEL, and any
            ' item text found anywhere in that string is unchecked.
            If InStr(HiddenLabels, CStr(CheckDisk.Items(Temp)), CompareMethod.Binary) > 0 Then
                CheckDisk.SetItemChecked(Temp, False)
            End If
        Next
        DriveMask = 0
        HiddenLabels = Nothing
    End Sub
    ''' <summary>
    ''' Builds NoDrives as the sum of AR_NUM(i) over unchecked items, the inverse of mGetDiskDrives,
    ''' using the item position i as the AR_NUM index, so CheckDisk items must follow AR_NUM order.
    ''' With every item checked the mask is 0, and 0 is written rather than the value being deleted.
    ''' </summary>
    Private Sub mSetDiskDrives() 'Chon 1 hay nhiu o dia full
        Dim DriveMask As Integer
        Dim i As Integer
        DriveMask = 0
        For i = 0 To CheckDisk.Items.Count - 1
            If CheckDisk.GetItemChecked(i) = False Then DriveMask = DriveMask + AR_NUM(i)
        Next
        hKey.Set_NumValue(1, KEY_EXPLORER, "NoDrives", DriveMask)
        DriveMask = 0
    End Sub
    '
    Private Sub mGetMyComputer() 'hien icon
        CheckComputer.SetItemChecked(0, hKey.Get_Value(1, KEY_COMPUTER, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}") = "YES")
        CheckComputer.SetItemChecked(1, hKey.Get_Value(1, KEY_EXPLORER, "NoSharedDocuments") = "YES")
        CheckComputer.SetItemChecked(2, hKey.Get_Value(1, KEY_COMPUTER, "{21EC2020-3AEA-1069-A2DD-08002b30309d}") = "YES")
        ' Item 3 reads with first argument 2 while item 4, under the same KEY_NONENUM path, uses
        ' 1; mSetMyComputer writes each with the same argument.
        CheckComputer.SetItemChecked(3, hKey.Get_Value(2, KEY_NONENUM, "{BDEADF00-C265-11d0-BCED-00A0C90AB50F}") = "YES")
        CheckComputer.SetItemChecked(4, hKey.Get_Value(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}") = "YES")
        CheckComputer.SetItemChecked(5, hKey.Get_Value(1, KEY_EXPLORER, "NoNetConnectDisconnect") = "YES")
        CheckComputer.SetItemChecked(6, hKey.Get_Value(1, KEY_EXPLORER, "NoManageMyComputerVerb") = "YES")
        CheckComputer.SetItemChecked(7, hKey.Get_Value(1, KEY_EXPLORER, "NoPropertiesMyComputer") = "YES")
        ' Item 8 is checked on a YES result whatever drives the stored NoViewOnDrive mask names;
        ' the mask itself is not mapped back onto CheckDisk here.
        CheckComputer.SetItemChecked(8, hKey.Get_Value(1, KEY_EXPLORER, "NoViewOnDrive") = "YES")
    End Sub
    ''' <summary>
    ''' Follows the same pattern as mSetSecurity, writing 1 for a checked item and deleting for an
    ''' unchecked one, except item 8, which stores a drive mask.
    ''' </summary>
    Private Sub mSetMyComputer() 'hien thi my computer
        If CheckComputer.GetItemChecked(0) = True Then 'computer
            hKey.Set_NumValue(1, KEY_COMPUTER, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}", 1)
        Else
            hKey.Delete_Value(1, KEY_COMPUTER, "{20D04FE0-3AEA-1069-A2D8-08002B30309D}")
        End If
        If CheckComputer.GetItemChecked(1) = True Then 'document
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoSharedDocuments", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoSharedDocuments")
        End If
        If CheckComputer.GetItemChecked(2) = True Then 'control Panel
            hKey.Set_NumValue(1, KEY_COMPUTER, "{21EC2020-3AEA-1069-A2DD-08002b30309d}", 1)
        Else
            hKey.Delete_Value(1, KEY_COMPUTER, "{21EC2020-3AEA-1069-A2DD-08002b30309d}")
        End If
        If CheckComputer.GetItemChecked(3) = True Then 'network computer
            hKey.Set_NumValue(2, KEY_NONENUM, "{BDEADF00-C265-11d0-BCED-00A0C90AB50F}", 1)
        Else
            hKey.Delete_Value(2, KEY_NONENUM, "{BDEADF00-C265-11d0-BCED-00A0C90AB50F}")
        End If
        If CheckComputer.GetItemChecked(4) = True Then 'recylce bin
            hKey.Set_NumValue(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}", 1)
        Else
            hKey.Delete_Value(1, KEY_NONENUM, "{208D2C60-3AEA-1069-A2D7-08002B30309D}")
        End If
        If CheckComputer.GetItemChecked(5) = True Then 'disable net connect
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoNetConnectDisconnect", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoNetConnectDisconnect")
        End If
        If CheckComputer.GetItemChecked(6) = True Then 'disable manage computer verb
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoManageMyComputerVerb", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoManageMyComputerVerb")
        End If
        If CheckComputer.GetItemChecked(7) = True Then 'Disable properties
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoPropertiesMyComputer", 1)
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoPropertiesMyComputer")
        End If
        ' NoViewOnDrive takes its mask from the current CheckDisk checks, computed exactly as in
        ' mSetDiskDrives, so CheckDisk must already show the wanted drives; with every drive
        ' checked the value written is 0.
        If CheckComputer.GetItemChecked(8) = True Then 'Disable drives
            Dim DriveMask As Integer
            Dim i As Integer
            DriveMask = 0
            For i = 0 To CheckDisk.Items.Count - 1
                If CheckDisk.GetItemChecked(i) = False Then DriveMask = DriveMask + AR_NUM(i)
            Next
            hKey.Set_NumValue(1, KEY_EXPLORER, "NoViewOnDrive", DriveMask)
            DriveMask = 0
        Else
            hKey.Delete_Value(1, KEY_EXPLORER, "NoViewOnDrive")
        End If

    End Sub
    '
    Private Sub mGetExplorer() ' hien thi khi khoi dong
        ' Items 0 to 3 use the YES test; later items mix tests. Item 4 is checked when Link reads
        ' NO, matching the binary 0 from Set_BinValue, and item 5 when lnkfile has no IsShortCut
        ' value. Item 6 is checked when a Copy to subkey exists under KEY_CONTEXT_FILE, and item
        ' 12 when Use Search Asst reads NO.
        CheckExplorer.SetItemChecked(0, hKey.Get_Value(1, KEY_EXPLORER, "NoToolbarCustomize") = "YES")
        CheckExplorer.SetItemChecked(1, hKey.Get_Value(1, KEY_EXPLORER, "NoFolderOptions") = "YES")
        CheckExplorer.SetItemChecked(2, hKey.Get_Value(1, KEY_EXPLORER, "NoFileMenu") = "YES")
        CheckExplorer.SetItemChecked(3, hKey.Get_Value(1, KEY_EXPLORER, "NoViewContextMenu") = "YES")
        ' Thuoc tinh ko thay ? 
        CheckExplorer.SetItemChecked(4, hKey.Get_Value(1, KEY_EXP, "Link") = "NO")
        ' Ham xoa mui ten
        If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("lnkfile").GetValue("IsShortCut") Is Nothing Then CheckExplorer.SetItemChecked(5, True)
        ' Ham Copy/Move
        If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FILE).OpenSubKey("Copy to") IsNot Nothing Then CheckExplorer.SetItemChecked(6, True)
        'Chon dinh dang File 
        CheckExplorer.SetItemChecked(7, hKey.Get_Value(1, KEY_EXPLORER, "NoFileAssociate") = "YES")
        ' Ghi dia CD
        CheckExplorer.SetItemChecked(8, hKey.Get_Value(1, KEY_EXPLORER, "NoCDBurning") = "YES")
        ' Che do nhay
        CheckExplorer.SetItemChecked(9, hKey.Get_Value(1, KEY_EXPLORER, "NoBandCustomize") = "YES")
        ' Cap nhat thoi gian truy cap NTFS
        CheckExplorer.SetItemChecked(10, hKey.Get_Value(2, KEY_FILESYSTEM, "NtfsDisableLastAccessUpdate") = "YES")
        ' AutoPlay
        CheckExplorer.SetItemChecked(11, hKey.Get_Value(1, KEY_EXPLORER, "NoDriveAutoRun") = "YES")
        ' Dung giao dien thuong
        CheckExplorer.SetItemChecked(12, hKey.Get_Value(1, KEY_SEARCH, "Use Search Asst") = "NO")
        ' Hop thoai mo/luu - Nut backbutton
        CheckExplorer.SetItemChecked(13, hKey.Get_Value(1, KEY_OPEN, "NoBackButton") = "YES")
        ' Hop thoai mo/luu - Thanh my place
        CheckExplorer.SetItemChecked(14, hKey.Get_Value(1, KEY_OPEN, "NoPlacesBar") = "YES")
        ' Hop thoai mo/luu - Chuc nang MRU
        CheckExplorer.SetItemChecked(15, hKey.Get_Value(1, KEY_OPEN, "NoFileMRU") = "YES")
        ' Xoa vinh vien ? 
        CheckExplorer.SetItemChecked(16, hKey.Get_Value(2, KEY_RECYCLE, "NukeOnDelete") = "YES")
    End Sub
    ''' <summary>
    ''' Most items write 1 or delete, but items 4, 5, 6, 11 and 12 differ: Link is written as binary
    ''' 0, and the shortcut arrow and Copy to/Move to items edit ClassesRoot keys. NoDriveAutoRun
    ''' gets an all-drives mask, and Use Search Asst gets the text NO.
    ''' </summary>
    Private Sub mSetExplorer() ' hien thi khi khoi dong
        'Thanh cong cu 
        If CheckExplorer.GetItemChecked(0) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoToolbarCustomize", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoToolbarCustomize")
        ' Hop thoai tuy chon thu muc
        If CheckExplorer.GetItemChecked(1) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoFolderOptions", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoFolderOptions")
        ' Menu File
        If CheckExplorer.GetItemChecked(2) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoFileMenu", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoFileMenu")
        ' Hien thi thanh menu ngu canh
        If CheckExplorer.GetItemChecked(3) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoViewContextMenu", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoViewContextMenu")
        ' Chuyen bin thuoc tinh khong thay ?
        If CheckExplorer.GetItemChecked(4) = True Then hKey.Set_BinValue(1, KEY_EXP, "Link", 0) Else hKey.Delete_Value(1, KEY_EXP, "Link")
        'Xoa mui ten
        If CheckExplorer.GetItemChecked(5) = True Then
            ' Removing IsShortCut from lnkfile, piffile and InternetShortcut needs ClassesRoot
            ' opened writable; each value is deleted only when present, since
            ' RegistryKey.DeleteValue(name) throws when the value is missing.
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("lnkfile", True).GetValue("IsShortCut") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("lnkfile", True).DeleteValue("IsShortCut")
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("piffile", True).GetValue("IsShortCut") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("piffile", True).DeleteValue("IsShortCut")
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("InternetShortcut", True).GetValue("IsShortCut") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("InternetShortcut", True).DeleteValue("IsShortCut")
        Else
            ' Restoring writes IsShortCut back as a text value under all three classes through
            ' first argument 0; only lnkfile is read by mGetExplorer, where the value's presence
            ' leaves item 5 unchecked.
            hKey.Set_TextValue(0, "lnkfile", "IsShortCut", "")
            hKey.Set_TextValue(0, "piffile", "IsShortCut", "")
            hKey.Set_TextValue(0, "InternetShortcut", "IsShortCut", "")
        End If
        'Dua vao tep tin copy/move
        If CheckExplorer.GetItemChecked(6) = True Then
            ' The Copy to and Move to handlers are registered as the default value, the empty
            ' name, of each ContextMenuHandlers subkey, for all files under * and for folders
            ' under Directory; the stored value is a CLSID string.
            hKey.Set_TextValue(0, "*\Shellex\ContextMenuHandlers\Copy to", "", "{C2FBB630-2971-11d1-A18C-00C04FD75D13}")
            hKey.Set_TextValue(0, "*\Shellex\ContextMenuHandlers\Move to", "", "{C2FBB631-2971-11d1-A18C-00C04FD75D13}")
            hKey.Set_TextValue(0, "Directory\shellex\ContextMenuHandlers\Copy to", "", "{C2FBB630-2971-11d1-A18C-00C04FD75D13}")
            hKey.Set_TextValue(0, "Directory\shellex\ContextMenuHandlers\Move to", "", "{C2FBB631-2971-11d1-A18C-00C04FD75D13}")
        Else
            ' Deletion goes through KEY_CONTEXT_FILE and KEY_CONTEXT_FOLDER, the constants
            ' mGetExplorer probes, and each subkey is deleted only after a read-only open finds
            ' it, since DeleteSubKey(name) throws when the subkey is absent.
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FILE).OpenSubKey("Copy to") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FILE, True).DeleteSubKey("Copy to")
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FILE).OpenSubKey("Move to") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FILE, True).DeleteSubKey("Move to")
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FOLDER).OpenSubKey("Copy to") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FOLDER, True).DeleteSubKey("Copy to")
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FOLDER).OpenSubKey("Move to") IsNot Nothing Then Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KEY_CONTEXT_FOLDER, True).DeleteSubKey("Move to")
        End If
        'Chon dinh dang File 
        If CheckExplorer.GetItemChecked(7) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoFileAssociate", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoFileAssociate")
        ' Ghi dia CD
        If CheckExplorer.GetItemChecked(8) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoCDBurning", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoCDBurning")
        ' Che do nhay
        If CheckExplorer.GetItemChecked(9) = True Then hKey.Set_NumValue(1, KEY_EXPLORER, "NoBandCustomize", 1) Else hKey.Delete_Value(1, KEY_EXPLORER, "NoBandCustomize")
        ' Cap nhat thoi gian truy cap NTFS
        If CheckExplorer.GetItemChecked(10) = True Then hKey.Set_NumValue(2, KEY_FILESYSTEM, "NtfsDisableLastAccessUpdate", 1) Else hKey.Delete_Value(2, KEY_FILESYSTEM, "NtfsDisableLastAccessUpdate")
        ' AutoPlay
        If CheckExplorer.GetItemChecked(11) = True Then
            ' Written straight through Registry.CurrentUser, where an Integer passed to SetValue
            ' is stored as a DWORD; &H3FFFFFF sets the low 26 bits, the same all-drives value
            ' mGetDiskDrives treats as every drive.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_EXPLORER, True).SetValue("NoDriveAutoRun", &H3FFFFFF)
        Else
            ' Clearing goes back through hKey with first argument 1, the same route the YES read
            ' in mGetExplorer uses for this value.
            hKey.Delete_Value(1, KEY_EXPLORER, "NoDriveAutoRun")
        End If
        ' Dung giao dien thuong
        If CheckExplorer.GetItemChecked(12) = True Then hKey.Set_TextValue(1, KEY_SEARCH, "Use Search Asst", "NO") Else hKey.Delete_Value(1, KEY_SEARCH, "Use Search Asst")
        ' Hop thoai mo/luu - Nut backbutton
        If CheckExplorer.GetItemChecked(13) = True Then hKey.Set_NumValue(1, KEY_OPEN, "NoBackButton", 1) Else hKey.Delete_Value(1, KEY_OPEN, "NoBackButton")
        ' Hop thoai mo/luu - Thanh my place
        If CheckExplorer.GetItemChecked(14) = True Then hKey.Set_NumValue(1, KEY_OPEN, "NoPlacesBar", 1) Else hKey.Delete_Value(1, KEY_OPEN, "NoPlacesBar")
        ' Hop thoai mo/luu - Chuc nang MRU
        If CheckExplorer.GetItemChecked(15) = True Then hKey.Set_NumValue(1, KEY_OPEN, "NoFileMRU", 1) Else hKey.Delete_Value(1, KEY_OPEN, "NoFileMRU")
        ' Xoa vinh vien ? (nukeonDelete)
        If CheckExplorer.GetItemChecked(16) = True Then hKey.Set_NumValue(2, KEY_RECYCLE, "NukeOnDelete", 1) Else hKey.Delete_Value(2, KEY_RECYCLE, "NukeOnDelete")
    End Sub
End Class
