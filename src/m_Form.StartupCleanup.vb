' Clears the usage traces picked in the CheckClear list, and lists, adds and removes programs that
' start with Windows, from both the Startup folders and the Run registry keys. Each CheckClear
' item index selects one cleanup task in mDelCleanup. mGetRun writes each CheckStartup item as
' text whose tail names its source, and mDelRun parses that same text back to find what to delete,
' so the two must keep one format. Every change to startup entries is followed by mGetRun to
' rebuild the list. Settings controls only enable BtnApply, and saving goes through mSetFinish and
' mGetFirst.
Imports Microsoft.Win32
Imports System.IO
Partial Public Class m_Form
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' KEY_RUN is opened under both HKEY_CURRENT_USER and HKEY_LOCAL_MACHINE; KEY_SHELL is read
    ''' only under the current user, for its "Recent", "Cache" and "Startup" folder paths.
    ''' </summary>
    Private Const KEY_RUN As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private Const KEY_URL As String = "Software\Microsoft\Internet Explorer\TypedURLs"
    Private Const KEY_SHELL As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"

    Friend WithEvents Open_File As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    ''' <summary>
    ''' CheckClear's item positions are the task numbers tested in mDelCleanup; CheckStartup holds
    ''' the text items built by mGetRun and parsed by mDelRun.
    ''' </summary>
    Friend WithEvents CheckClear As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckStartup As System.Windows.Forms.CheckedListBox
    Friend WithEvents BtnDelStartup As System.Windows.Forms.Button
    Friend WithEvents BtnClean As System.Windows.Forms.Button
    Friend WithEvents Op_Startup As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents MenuSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents mHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnUpdate As System.Windows.Forms.Button

#Region " Cac sub thu tuc thuc thi "
    ''' <summary>
    ''' Runs one task per checked CheckClear item, by index 0 to 8 in that order, then unchecks
    ''' everything and disables BtnClean. Reordering the list's items changes which task each item
    ''' runs. Tasks 2, 7 and 8 and the file deletions in task 4 catch their own exceptions; an
    ''' exception anywhere else leaves the method before the later tasks, the unchecking and the
    ''' message.
    ''' </summary>
    Private Sub mDelCleanup()
        Dim mValue As String
        Dim mFiles As String()
        If Me.CheckClear.GetItemChecked(0) = True Then
            ' Task 0 empties the Recent folder, whose path is the "Recent" value under Shell
            ' Folders; only files directly inside it are deleted.
            mValue = Registry.CurrentUser.OpenSubKey(Me.KEY_SHELL).GetValue("Recent").ToString
            If Not mValue Is Nothing Then
                mFiles = Directory.GetFiles(mValue)
                For Each mValue1 As String In mFiles
                    File.Delete(mValue1)
                Next
            End If
            mValue = Nothing
        End If

        'Thuc hien list Reg run or Menu run
        If Me.CheckClear.GetItemChecked(1) = True Then
            Dim mNameValue As String()
            ' All value names are read first and then deleted one by one, so the deletions do not
            ' change the array being looped over. A profile that never used the Run box has no key.
            If Not Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU") Is Nothing Then
                mNameValue = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU").GetValueNames
                For Each mValue1 As String In mNameValue
                    Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU", True).DeleteValue(mValue1)
                Next
            End If
        End If

        'Xóa Entries under Media Files trên Media player
        If Me.CheckClear.GetItemChecked(2) = True Then
            Dim mNameKey2 As String()
            Dim mValueNameKey2 As String
            Try
                ' Any exception, such as an absent RecentFileList key, ends this task at once,
                ' leaving later names in place, while the remaining tasks still run.
                mNameKey2 = Registry.CurrentUser.OpenSubKey("Software\Microsoft\MediaPlayer\Player\RecentFileList").GetValueNames
                For Each mValueNameKey2 In mNameKey2
                    Registry.CurrentUser.OpenSubKey("Software\Microsoft\MediaPlayer\Player\RecentFileList", True).DeleteValue(mValueNameKey2)
                Next
            Catch ex As Exception

            End Try
            mNameKey2 = Nothing
            mValueNameKey2 = Nothing
        End If

        If Me.CheckClear.GetItemChecked(3) = True Then
            'Clear Entries under Address bar on Internet Explorer Toolbar
            'GetValueName Hive Current_User, Subkey TypedURLs, return all ValueName from this Subkey
            Dim mNameKey As String()
            Dim mValueNameKey As String
            ' The key is checked for existence first, so a profile with no typed addresses skips
            ' task 3 without an error.
            If Not Registry.CurrentUser.OpenSubKey(Me.KEY_URL) Is Nothing Then
                mNameKey = Registry.CurrentUser.OpenSubKey(Me.KEY_URL).GetValueNames
                For Each mValueNameKey In mNameKey
                    Registry.CurrentUser.OpenSubKey(Me.KEY_URL, True).DeleteValue(mValueNameKey)
                Next
            End If
            mNameKey = Nothing
            mValueNameKey = Nothing
        End If

        If Me.CheckClear.GetItemChecked(4) = True Then
            'Clear the Cookies
            hKey.Set_NumValue(1, Me.KEY_CACHE, "Persistent", 0)

            'Xoa Cache
            Dim mValueFiles As String = Registry.CurrentUser.OpenSubKey(Me.KEY_SHELL).GetValue("Cache")
            ' The cache folder is the "Cache" value under Shell Folders; as with Recent, only
            ' files directly in it are listed.
            Dim arrFiles() As String = Directory.GetFiles(mValueFiles)
            ' A file that cannot be deleted, for example one in use, is kept and the loop goes on.
            For Each mCacheFile As String In arrFiles
                Try
                    File.Delete(mCacheFile)
                Catch ex As Exception

                End Try
            Next
        End If

        If Me.CheckClear.GetItemChecked(5) = True Then
            'Clear Background wallpaper combo
            If Not Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Wallpaper\MRU") Is Nothing Then
                Dim mNameKey As String()
                Dim mValueNameKey As String
                ' Task 5 runs only when the wallpaper MRU key exists, and then deletes every value
                ' under it.
                mNameKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Wallpaper\MRU").GetValueNames
                For Each mValueNameKey In mNameKey
                    Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Wallpaper\MRU", True).DeleteValue(mValueNameKey)
                Next
                mNameKey = Nothing
                mValueNameKey = Nothing
            End If
        End If

        If Me.CheckClear.GetItemChecked(6) = True Then
            'Delete Entries on Last-Visited List
            If Not Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\LastVisitedMRU") Is Nothing Then
                Dim mNameKey As String()
                Dim mValueNameKey As String

                mNameKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\LastVisitedMRU").GetValueNames
                For Each mValueNameKey In mNameKey
                    Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\LastVisitedMRU", True).DeleteValue(mValueNameKey)
                Next
                mNameKey = Nothing
                mValueNameKey = Nothing
            End If
            If Not Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\OpenSaveMRU") Is Nothing Then
                Dim mNameKey As String()
                Dim mValueNameKey As String
                ' Values of OpenSaveMRU are deleted before its subkeys; each name list is read in
                ' full before its deleting loop starts, so the deletions do not disturb the loop.
                mNameKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\OpenSaveMRU").GetValueNames
                For Each mValueNameKey In mNameKey
                    Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\OpenSaveMRU", True).DeleteValue(mValueNameKey)
                Next
                ' Each file type keeps its own history in a subkey of OpenSaveMRU.
                For Each mValueNameKey In Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\OpenSaveMRU", True).GetSubKeyNames()
                    Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\ComDlg32\OpenSaveMRU", True).DeleteSubKeyTree(mValueNameKey)
                Next
                mNameKey = Nothing
                mValueNameKey = Nothing
            End If
        End If

        'Clear Last Key in the Regedit
        If Me.CheckClear.GetItemChecked(7) = True Then
            Try
                ' Setting LastKey changes where Regedit opens next time; when the Regedit key is
                ' absent, OpenSubKey returns Nothing, and the exception from calling SetValue on
                ' it is caught, so task 7 is skipped.
                Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", True).SetValue("LastKey", "My Computer")
            Catch ex As Exception

            End Try
        End If

        If Me.CheckClear.GetItemChecked(8) = True Then
            'Xoa File trong Mục Temp
            Try
                Dim arrFile() As String
                Dim mFile As String
                ' The outer Try covers a failure to read the temp path or list its files, while
                ' the inner one covers each single file.
                Dim mPathTemp As String = Path.GetTempPath
                ' Only files directly in the temp folder are removed; subfolders and their
                ' contents are left. A file that cannot be deleted is kept, as in the cache loop.
                arrFile = Directory.GetFiles(mPathTemp)
                For Each mFile In arrFile
                    Try
                        File.Delete(mFile)
                    Catch ex As Exception

                    End Try
                Next
                mPathTemp = Nothing
                arrFile = Nothing
                mFile = Nothing
            Catch ex As Exception

            End Try
        End If

        Dim i As Byte
        ' Unchecking every item and disabling BtnClean resets the list;
        ' CheckClear_SelectedIndexChanged enables the button again once an item is checked. i is a
        ' Byte, so the loop fits lists of up to 256 items.
        For i = 0 To Me.CheckClear.Items.Count - 1
            Me.CheckClear.SetItemChecked(i, False)
        Next
        Me.BtnClean.Enabled = False
        MsgBox("Tác vụ dọn dẹp đã thực hiện thành công", MsgBoxStyle.Information, "Thông báo!")
    End Sub

    ''' <summary>
    ''' Rebuilds CheckStartup in four groups: shortcuts in the user's Startup folder, shortcuts in
    ''' the All Users Startup folder, then user Run values and machine Run values, each registry
    ''' group sorted by name. Every item starts "name  :" with two spaces before the colon and ends
    ''' in "Current User.", "All Users." or "System."; mDelRun relies on both.
    ''' </summary>
    Private Sub mGetRun()
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Lấy mục Start Menu của user và system
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Me.CheckStartup.Items.Clear()
        Dim mStartupValue, mSCurrentValue As String
        Dim mFilePaths As String()
        Dim mFilePath, mFileName As String
        Dim mRunValue As String
        Dim strValueStartup As String
        mSCurrentValue = Registry.CurrentUser.OpenSubKey(Me.KEY_SHELL).GetValue("Startup")

        If Not mSCurrentValue Is Nothing Then
            ' Only ".lnk" shortcuts are listed; other files in the folder are not shown and cannot
            ' be removed from this list.
            mFilePaths = Directory.GetFiles(mSCurrentValue, "*.lnk")
            For Each mFilePath In mFilePaths
                ' Mid is 1-based and LastIndexOfAny is 0-based, so +2 starts right after the last
                ' "\" or "/" (Mono returns "/" paths). For example, "C:\S\App.lnk" has its last
                ' "\" at 4, and Mid from 6 gives "App.lnk". The next line drops the 4-character
                ' ".lnk" to give "App".
                mFileName = Mid(mFilePath, mFilePath.LastIndexOfAny("\/".ToCharArray()) + 2)
                mFileName = Mid(mFileName, 1, mFileName.Length - 4)
                Me.CheckStartup.Items.Add(mFileName & "  :  Startup menu -- Current User.")
            Next
        End If

        ' The All Users folder is built from the user's path up to and including "Settings\" (9
        ' characters; LastIndexOf is 0-based, so its index plus 9 is the 1-based length). For
        ' example, "C:\Documents and Settings\User\Start Menu\Programs\Startup" has "Settings\" at
        ' 17, and Mid keeps 26 characters, "C:\Documents and Settings\", to which the next line
        ' appends the rest. Directory.Exists skips the group when the result is absent.
        mStartupValue = Mid(mSCurrentValue, 1, mSCurrentValue.LastIndexOf("Settings\") + 9)
        mStartupValue = mStartupValue & "All Users\Start Menu\Programs\Startup"
        If Directory.Exists(mStartupValue) Then
            mFilePaths = Directory.GetFiles(mStartupValue, "*.lnk")
            For Each mFilePath In mFilePaths
                mFileName = Mid(mFilePath, mFilePath.LastIndexOfAny("\/".ToCharArray()) + 2)
                mFileName = Mid(mFileName, 1, mFileName.Length - 4)
                Me.CheckStartup.Items.Add(mFileName & "  :  Startup menu -- All Users.")
            Next
        End If
        mSCurrentValue = Nothing
        mFilePaths = Nothing
        mFilePath = Nothing
        mFileName = Nothing

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Lay muc Run Reg cua user
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim arrNameVal() As String = Registry.CurrentUser.OpenSubKey(Me.KEY_RUN).GetValueNames
        ' Sorting orders this group alphabetically; each name's value is then read and shown
        ' beside it.
        Array.Sort(arrNameVal)
        For Each nameValue As String In arrNameVal
            mRunValue = Registry.CurrentUser.OpenSubKey(Me.KEY_RUN).GetValue(nameValue)
            ' User Run items have three spaces after the colon and machine items two; mDelRun
            ' reads only up to the colon and after the last "-", so that gap does not affect
            ' deletion.
            Me.CheckStartup.Items.Add(nameValue & "  :   " & mRunValue & "  --  " & "Current User.")
            mRunValue = Nothing
        Next

        arrNameVal = Nothing
        mRunValue = Nothing

        Dim arrNameVal2() As String = Registry.LocalMachine.OpenSubKey(Me.KEY_RUN).GetValueNames
        Array.Sort(arrNameVal2)
        For Each nameValue As String In arrNameVal2
            strValueStartup = Registry.LocalMachine.OpenSubKey(Me.KEY_RUN).GetValue(nameValue)
            Me.CheckStartup.Items.Add(nameValue & "  :  " & strValueStartup & "  --  " & "System.")
            strValueStartup = Nothing
        Next
        arrNameVal2 = Nothing
        strValueStartup = Nothing


    End Sub
    ''' <summary>
    ''' Deletes the source of every checked CheckStartup item, working only from the item's text as
    ''' written by mGetRun, and leaves the list itself unchanged; BtnDelStartup_Click calls mGetRun
    ''' next. Each deletion first checks that the value or file still exists, so an entry already
    ''' gone is skipped.
    ''' </summary>
    Private Sub mDelRun()
        If Me.CheckStartup.CheckedItems.Count > 0 Then
            Dim i As Byte
            Dim tmpValue, tmpText, setState As String
            Dim tmpValueFolder As String
            Dim tmpPathOfStartup As String

            For i = 0 To Me.CheckStartup.Items.Count - 1
                If Me.CheckStartup.GetItemChecked(i) = True Then
                    tmpText = Me.CheckStartup.Items(i)
                    ' The name is everything before the two spaces and the colon: in "App  :
                    ' C:\App.exe  --  System." the first colon is at 0-based 5, and Mid from 1 for
                    ' 3 characters gives "App".
                    tmpValue = Mid(tmpText, 1, tmpText.IndexOf(":") - 2)
                    tmpValue.TrimEnd()
                    ' The tail starts after the last "-": in the same example the last "-" is at
                    ' 0-based 21, so Mid from 23 gives "  System.", trimmed to "System.".
                    setState = Mid(tmpText, tmpText.LastIndexOf("-") + 2).Trim

                    ' Branch order matters: "System." items are machine Run values; otherwise
                    ' "Startup menu" marks a shortcut, tested before the fallback because user
                    ' shortcuts and user Run values both end in "Current User.".
                    If setState = "System." Then
                        'tim thay tap tin thi xoa
                        If Not Registry.LocalMachine.OpenSubKey(Me.KEY_RUN).GetValue(tmpValue) Is Nothing Then
                            Registry.LocalMachine.OpenSubKey(Me.KEY_RUN, True).DeleteValue(tmpValue)
                        End If
                    ElseIf tmpText.IndexOf("Startup menu") >= 0 Then
                        ' The shortcut path is rebuilt as folder, "\", name and ".lnk", with the
                        ' All Users folder derived from the user's Startup path as in mGetRun.
                        tmpPathOfStartup = Registry.CurrentUser.OpenSubKey(Me.KEY_SHELL).GetValue("Startup")
                        If tmpText.IndexOf("All Users") >= 0 Then
                            tmpValueFolder = Mid(tmpPathOfStartup, 1, tmpPathOfStartup.LastIndexOf("Settings\") + 9)
                            tmpValueFolder = tmpValueFolder & "All Users\Start Menu\Programs\Startup"
                            If File.Exists(tmpValueFolder & "\" & tmpValue & ".lnk") Then
                                File.Delete(tmpValueFolder & "\" & tmpValue & ".lnk")
                            End If
                        Else
                            If File.Exists(tmpPathOfStartup & "\" & tmpValue & ".lnk") Then
                                File.Delete(tmpPathOfStartup & "\" & tmpValue & ".lnk")
                            End If
                        End If
                    Else
                        'neu Menu Startup khong thay thi vao trong Regedit Startup cua User
                        If Not Registry.CurrentUser.OpenSubKey(Me.KEY_RUN).GetValue(tmpValue) Is Nothing Then
                            Registry.CurrentUser.OpenSubKey(Me.KEY_RUN, True).DeleteValue(tmpValue)
                        End If
                    End If
                    tmpValue = Nothing
                    setState = Nothing
                    tmpText = Nothing
                End If
            Next
        End If
    End Sub
    Private Sub mGetStartupOptions()
        ' The box is checked unless hKey.Get_Value returns the text "NULL" for the "TweakuiVN" Run
        ' value, which this test treats as no entry.
        Op_Startup.Checked = Not hKey.Get_Value(1, Me.KEY_RUN, "TweakuiVN") = "NULL"
    End Sub

    Private Sub mSetStartupOption()
        If Op_Startup.Checked = True Then
            ' When checked, the running executable's full path is written under "TweakuiVN" in the
            ' Run key; otherwise that value is removed. mGetStartupOptions reads the same name
            ' back.
            hKey.Set_TextValue(1, Me.KEY_RUN, "TweakuiVN", System.Reflection.Assembly.GetExecutingAssembly.Location)
        Else
            hKey.Delete_Value(1, Me.KEY_RUN, "TweakuiVN")
        End If
    End Sub

#End Region

    Private Sub TweakuiVN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' After mGetFirst, btnUpdate stays off until an Apply. The help file is looked for in the
        ' current working directory, and GetFullPath turns it into an absolute path from that same
        ' directory.
        mGetFirst()
        Me.btnUpdate.Enabled = False
        If File.Exists("Registry.chm") Then
            Me.mHelp.HelpNamespace = Path.GetFullPath("Registry.chm")
        End If
    End Sub

    Private Sub BtnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnApply.Click
        ' Saves through mSetFinish, then calls mGetFirst as on load, and enables btnUpdate so
        ' Explorer can be restarted after the change.
        mSetFinish()
        mGetFirst()
        Me.btnUpdate.Enabled = True
    End Sub

    Private Sub btnHotUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim Pro As Process()
        Dim pc As Process

        ' The "explorer" processes are listed before the prompt. Every one is killed, and one new
        ' Explorer is started for each one killed. Listing by name skips processes that end in the
        ' meantime, whose name can no longer be read under Mono.
        Pro = Process.GetProcessesByName("explorer")
        If MsgBox("Nếu cập nhật ngay bây giờ thì chương trình sẽ tắt các " & Chr(13) & "cửa sổ Explorer đang chạy của bạn. Bạn có chắc không?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "De nghi xac nhan") = MsgBoxResult.Yes Then
            For Each pc In Pro
                If pc.ProcessName = "explorer" Then
                    pc.Kill()
                    Process.Start("explorer")
                End If
            Next
            ' btnUpdate is disabled only when the restart goes ahead; answering No leaves it
            ' enabled for a later try.
            Me.btnUpdate.Enabled = False
        End If
        Pro = Nothing
        pc = Nothing
    End Sub

    Private Sub MenuSpeed_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSpeed.Scroll
        ' The label shows the track bar value in milliseconds; for example, value 400 gives "Sau
        ' 400 ms".
        Me.lblSpeed.Text = "Sau " & Me.MenuSpeed.Value.ToString & " ms"
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' An enabled BtnApply is how pending changes are marked here, so OK calls mSetFinish only
        ' then before exiting; Cancel exits without saving.
        If Me.BtnApply.Enabled Then mSetFinish()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub btnClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClean.Click
        mDelCleanup()
    End Sub


    Private Sub BtnDelStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelStartup.Click
        mDelRun()
        ' Rebuilding the list clears all checks, so the delete button is disabled to match.
        mGetRun()
        Me.BtnDelStartup.Enabled = False
    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        Dim mFullPath As String
        Dim mFileName As String

        Open_File.Filter = "Application|*.exe"
        mFullPath = If(Open_File.ShowDialog() = DialogResult.OK, Open_File.FileName, "")

        Try
            ' A cancelled dialog gives an empty path, which the length test rejects; its FileName
            ' still holds the file picked before.
            If Not mFullPath Is Nothing And mFullPath.Length > 1 Then
                ' The Run value is named after the file without its 4-character ".exe". For
                ' example, "C:\Tools\App.exe" gives "App", and so does "/tools/App.exe".
                mFileName = mFullPath.Substring(mFullPath.LastIndexOfAny("\/".ToCharArray()) + 1)
                mFileName = mFileName.Substring(0, mFileName.Length - 4)
                hKey.Set_TextValue(1, Me.KEY_RUN, mFileName, mFullPath)
            End If
        Catch objEx As System.Exception
        End Try
        ' The list is rebuilt whether or not a value was written, so an added program shows at
        ' once.
        mGetRun()
        mFullPath = Nothing
        mFileName = Nothing
    End Sub

#Region " Cac su kien onChange "
    ''' <summary>
    ''' Each handler in this region marks a pending change by enabling BtnApply, except the
    ''' CheckClear and CheckStartup handlers, which instead enable their own action button while at
    ''' least one item is checked.
    ''' </summary>
    Private Sub CheckExplorer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckExplorer.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckDisk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDisk.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckComputer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckComputer.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub txtLogon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogon.TextChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckLogon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLogon.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckInternetExplorer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckInternetExplorer.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckInternetOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckIntOptions.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckControl.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckSubControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSubControl.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub
    Private Sub CheckClear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckClear.SelectedIndexChanged
        ' BtnClean follows whether any item is checked, so a clean with nothing selected cannot be
        ' started.
        If Me.CheckClear.CheckedItems.Count > 0 Then
            Me.BtnClean.Enabled = True
            Me.CheckClear.Refresh()
        Else
            Me.BtnClean.Enabled = False
            Me.CheckClear.Refresh()
        End If
    End Sub

    Private Sub CheckSMXP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSMXP.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckSM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSM.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckGeneral_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGeneral.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub

    Private Sub CheckDesktop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDesktop.SelectedIndexChanged
        Me.BtnApply.Enabled = True
    End Sub
    Private Sub CheckStartup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckStartup.SelectedIndexChanged
        ' BtnDelStartup is enabled only while one or more startup items are checked, matching
        ' mDelRun's own test for checked items.
        If Me.CheckStartup.CheckedItems.Count >= 1 Then
            Me.BtnDelStartup.Enabled = True
        Else
            Me.BtnDelStartup.Enabled = False
        End If
    End Sub


    Private Sub Op_Startup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Op_Startup.CheckedChanged
        Me.BtnApply.Enabled = True
    End Sub

#End Region

End Class

''' <summary>
''' Main is marked STAThread because Windows Forms dialogs such as OpenFileDialog need a
''' single-threaded apartment. The count of processes with this process's name includes itself, so
''' any count above 1 shows a message and returns without opening a second window.
''' </summary>
Public Module mainmodule
    <STAThread()>
    Public Sub Main()
        Dim curProcess As Process = Process.GetCurrentProcess
        Dim arr As Process() = Process.GetProcessesByName(curProcess.ProcessName)
        If arr.Length > 1 Then
            MsgBox("Chỉ cho phép chạy một bản duy nhất!", MsgBoxStyle.Exclamation, "Thông báo!")
        Else
            Application.Run(New m_Form)
        End If
    End Sub
End Module
