Imports Microsoft.Win32.Registry

Partial Public Class m_Form
    Inherits System.Windows.Forms.Form


#Region "IntBroBtn"
    ''' <summary>
    ''' Writes the state of every button item on each call, whether or not the user changed it. The
    ''' registry then mirrors the whole checked list.
    ''' </summary>
    Private Sub mSetButtons()
        ' A checked item writes the number 2, not 1 as the menu and options routines do. Keep 2
        ' when adding buttons.
        If CheckInternetExplorer.GetItemChecked(0) = True Then
            ' mGetButtons ticks an item only when Get_Value returns "TWO", so the 2 written here
            ' and that comparison must change together, or a saved button would load back
            ' unticked.
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Back", 2)
        Else
            ' An unchecked item removes the value instead of writing zero, so no value for that
            ' button stays under KEY_EXPLORER.
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Back")
        End If

        ' Each index here must name the same value as the same index in mGetButtons, which loads
        ' indexes 0 to 21 of this list in the same order.
        If CheckInternetExplorer.GetItemChecked(1) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Forward", 2)
        Else
            ' Deleting the value also matters when loading, because mGetButtons leaves an item
            ' unticked whenever Get_Value returns anything but "TWO", including for a value that
            ' is not there.
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Forward")
        End If

        If CheckInternetExplorer.GetItemChecked(2) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Stop", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Stop")
        End If

        ' Each button is written on its own. With only Back and Refresh ticked, Btn_Back and
        ' Btn_Refresh end up holding 2, and the delete branch runs for each of the other twenty
        ' buttons.
        If CheckInternetExplorer.GetItemChecked(3) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Refresh", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Refresh")
        End If

        If CheckInternetExplorer.GetItemChecked(4) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Home", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Home")
        End If

        If CheckInternetExplorer.GetItemChecked(5) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Search", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Search")
        End If

        If CheckInternetExplorer.GetItemChecked(6) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Favorites", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Favorites")
        End If

        If CheckInternetExplorer.GetItemChecked(7) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Folders", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Folders")
        End If

        If CheckInternetExplorer.GetItemChecked(8) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Media", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Media")
        End If

        If CheckInternetExplorer.GetItemChecked(9) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_History", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_History")
        End If

        ' The value name Btn_FullScreens, with its trailing s, is spelled the same way in
        ' mGetButtons. If the two spellings differ, the loader reads a different value from the
        ' one written here.
        If CheckInternetExplorer.GetItemChecked(10) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_FullScreens", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_FullScreens")
        End If

        If CheckInternetExplorer.GetItemChecked(11) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Tools", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Tools")
        End If

        If CheckInternetExplorer.GetItemChecked(12) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_MailNews", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_MailNews")
        End If

        If CheckInternetExplorer.GetItemChecked(13) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Size", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Size")
        End If

        If CheckInternetExplorer.GetItemChecked(14) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Print", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Print")
        End If

        If CheckInternetExplorer.GetItemChecked(15) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Edit", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Edit")
        End If

        If CheckInternetExplorer.GetItemChecked(16) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Discussions", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Discussions")
        End If

        If CheckInternetExplorer.GetItemChecked(17) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Cut", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Cut")
        End If

        ' Cut, Copy and Paste sit at consecutive indexes 17 to 19, both here and in mGetButtons.
        ' Reordering these list items means reordering both routines as well.
        If CheckInternetExplorer.GetItemChecked(18) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Copy", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Copy")
        End If

        If CheckInternetExplorer.GetItemChecked(19) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Paste", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Paste")
        End If

        If CheckInternetExplorer.GetItemChecked(20) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_Encoding", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_Encoding")
        End If

        ' Index 21 is the last button. Items from 22 onward belong to mGetMenuInternet and
        ' mSetMenuInternet, so inserting a button into the list shifts every menu index in both of
        ' those routines.
        If CheckInternetExplorer.GetItemChecked(21) = True Then
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "Btn_PrintPreview", 2)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "Btn_PrintPreview")
        End If

    End Sub

    ''' <summary>
    ''' Loads the checked state of items 22 to 42 from the registry. It must run before
    ''' mSetMenuInternet, or that routine writes whatever the list happened to hold.
    ''' </summary>
    Private Sub mGetMenuInternet()
        ' Software\Policies\Microsoft\Internet Explorer is created with any missing parent, as a
        ' fresh profile may lack Software\Policies\Microsoft. Its Restrictions and Control Panel
        ' subkeys are not created here.
        If CurrentUser.OpenSubKey("Software\Policies\Microsoft\Internet Explorer") Is Nothing Then
            CurrentUser.CreateSubKey("Software\Policies\Microsoft\Internet Explorer")
        End If

        ' An item is checked only when Get_Value returns the text YES. Any other result, including
        ' a missing value, leaves it unchecked.
        CheckInternetExplorer.SetItemChecked(22, hKey.Get_Value(1, KEY_MENUINTERNET, "NoAddressBar") = "YES")
        ' Indexes 22 to 24 continue on from the buttons at 0 to 21 in the same
        ' CheckInternetExplorer list, so the button and menu items must keep one fixed order.
        CheckInternetExplorer.SetItemChecked(23, hKey.Get_Value(1, KEY_MENUINTERNET, "NoToolBar") = "YES")
        CheckInternetExplorer.SetItemChecked(24, hKey.Get_Value(1, KEY_MENUINTERNET, "NoLinksBar") = "YES")
        ' Items 25 and 26 read from KEY_EXPLORER, not KEY_MENUINTERNET. mSetMenuInternet writes
        ' them to the same key, and the two routines must stay paired.
        CheckInternetExplorer.SetItemChecked(25, hKey.Get_Value(1, KEY_EXPLORER, "NoToolbarCustomize") = "YES")
        ' NoBandCustomize also appears as CheckExplorer item 9. mSetFinish reconciles the two
        ' checkboxes through mSyncShared before either one is saved.
        CheckInternetExplorer.SetItemChecked(26, hKey.Get_Value(1, KEY_EXPLORER, "NoBandCustomize") = "YES")
        ' From here on the values go back to KEY_MENUINTERNET, and only items 25 and 26 use the
        ' Explorer key.
        CheckInternetExplorer.SetItemChecked(27, hKey.Get_Value(1, KEY_MENUINTERNET, "NoBrowserClose") = "YES")
        CheckInternetExplorer.SetItemChecked(28, hKey.Get_Value(1, KEY_MENUINTERNET, "NoBrowserContextMenu") = "YES")
        CheckInternetExplorer.SetItemChecked(29, hKey.Get_Value(1, KEY_MENUINTERNET, "NoBrowserOptions") = "YES")
        CheckInternetExplorer.SetItemChecked(30, hKey.Get_Value(1, KEY_MENUINTERNET, "NoFavorites") = "YES")
        CheckInternetExplorer.SetItemChecked(31, hKey.Get_Value(1, KEY_MENUINTERNET, "NoBrowserSaveAs") = "YES")
        CheckInternetExplorer.SetItemChecked(32, hKey.Get_Value(1, KEY_MENUINTERNET, "NoFileNew") = "YES")
        CheckInternetExplorer.SetItemChecked(33, hKey.Get_Value(1, KEY_MENUINTERNET, "NoFileOpen") = "YES")
        CheckInternetExplorer.SetItemChecked(34, hKey.Get_Value(1, KEY_MENUINTERNET, "NoFindFiles") = "YES")
        CheckInternetExplorer.SetItemChecked(35, hKey.Get_Value(1, KEY_MENUINTERNET, "NoSelectDownloadDir") = "YES")
        CheckInternetExplorer.SetItemChecked(36, hKey.Get_Value(1, KEY_MENUINTERNET, "NoTheaterMode") = "YES")
        CheckInternetExplorer.SetItemChecked(37, hKey.Get_Value(1, KEY_MENUINTERNET, "NoViewSource") = "YES")
        CheckInternetExplorer.SetItemChecked(38, hKey.Get_Value(1, KEY_MENUINTERNET, "NoPrinting") = "YES")
        CheckInternetExplorer.SetItemChecked(39, hKey.Get_Value(1, KEY_MENUINTERNET, "NoHelpItemTipOfTheDay") = "YES")
        CheckInternetExplorer.SetItemChecked(40, hKey.Get_Value(1, KEY_MENUINTERNET, "NoHelpItemSendFeedback") = "YES")
        CheckInternetExplorer.SetItemChecked(41, hKey.Get_Value(1, KEY_MENUINTERNET, "NoHelpItemNetscapeHelp") = "YES")
        ' SetItemChecked throws ArgumentOutOfRangeException for an index past the end of the list,
        ' so the list must hold at least 43 items for this loader to finish. The button loader
        ' needs only 22.
        CheckInternetExplorer.SetItemChecked(42, hKey.Get_Value(1, KEY_MENUINTERNET, "NoHelpMenu") = "YES")
    End Sub

    ''' <summary>
    ''' Mirrors mGetMenuInternet index for index, with the same value names and keys. A change to
    ''' one routine needs the same change in the other.
    ''' </summary>
    Private Sub mSetMenuInternet()
        ' Checked writes the number 1, and unchecked deletes the value. Either way the value is
        ' rewritten on every save.
        If CheckInternetExplorer.GetItemChecked(22) = True Then
            ' This pair relies on Get_Value reporting the number 1 written here as YES, because
            ' YES is what mGetMenuInternet compares against when it reloads the item.
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoAddressBar", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoAddressBar")
        End If

        If CheckInternetExplorer.GetItemChecked(23) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoToolBar", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoToolBar")
        End If

        If CheckInternetExplorer.GetItemChecked(24) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoLinksBar", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoLinksBar")
        End If

        ' This and the next item go to the Explorer policy key even though they sit in the browser
        ' menu range.
        If CheckInternetExplorer.GetItemChecked(25) = True Then
            ' In mSetFinish, mSyncShared has already made CheckExplorer item 0 agree with this
            ' item, so what is written here matches that checkbox as well.
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "NoToolbarCustomize", 1)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "NoToolbarCustomize")
        End If
        If CheckInternetExplorer.GetItemChecked(26) = True Then
            ' This works the same way as item 25, with CheckExplorer item 9 synced from the stored
            ' NoBandCustomize value.
            Call hKey.Set_NumValue(1, KEY_EXPLORER, "NoBandCustomize", 1)
        Else
            Call hKey.Delete_Value(1, KEY_EXPLORER, "NoBandCustomize")
        End If

        If CheckInternetExplorer.GetItemChecked(27) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoBrowserClose", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoBrowserClose")
        End If

        If CheckInternetExplorer.GetItemChecked(28) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoBrowserContextMenu", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoBrowserContextMenu")
        End If

        If CheckInternetExplorer.GetItemChecked(29) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoBrowserOptions", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoBrowserOptions")
        End If

        If CheckInternetExplorer.GetItemChecked(30) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoFavorites", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoFavorites")
        End If

        If CheckInternetExplorer.GetItemChecked(31) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoBrowserSaveAs", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoBrowserSaveAs")
        End If

        If CheckInternetExplorer.GetItemChecked(32) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoFileNew", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoFileNew")
        End If

        If CheckInternetExplorer.GetItemChecked(33) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoFileOpen", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoFileOpen")
        End If

        If CheckInternetExplorer.GetItemChecked(34) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoFindFiles", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoFindFiles")
        End If

        If CheckInternetExplorer.GetItemChecked(35) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoSelectDownloadDir", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoSelectDownloadDir")
        End If

        If CheckInternetExplorer.GetItemChecked(36) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoTheaterMode", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoTheaterMode")
        End If

        If CheckInternetExplorer.GetItemChecked(37) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoViewSource", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoViewSource")
        End If

        If CheckInternetExplorer.GetItemChecked(38) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoPrinting", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoPrinting")
        End If

        If CheckInternetExplorer.GetItemChecked(39) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoHelpItemTipOfTheDay", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoHelpItemTipOfTheDay")
        End If

        If CheckInternetExplorer.GetItemChecked(40) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoHelpItemSendFeedback", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoHelpItemSendFeedback")
        End If

        If CheckInternetExplorer.GetItemChecked(41) = True Then
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoHelpItemNetscapeHelp", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoHelpItemNetscapeHelp")
        End If

        If CheckInternetExplorer.GetItemChecked(42) = True Then
            ' Index 42 is the last item that mGetMenuInternet reads. A new menu item needs a new
            ' index in both routines and a matching entry in the list.
            Call hKey.Set_NumValue(1, KEY_MENUINTERNET, "NoHelpMenu", 1)
        Else
            Call hKey.Delete_Value(1, KEY_MENUINTERNET, "NoHelpMenu")
        End If
    End Sub

    ''' <summary>
    ''' Loads the options list from KEY_INTOPTIONS. Its indexes and value names must match
    ''' mSetIntOptions exactly.
    ''' </summary>
    Private Sub mGetIntOptions()
        ' As with the menu items, only a Get_Value result of YES checks the item.
        CheckIntOptions.SetItemChecked(0, hKey.Get_Value(1, KEY_INTOPTIONS, "HomePage") = "YES")
        CheckIntOptions.SetItemChecked(1, hKey.Get_Value(1, KEY_INTOPTIONS, "Cache") = "YES")
        CheckIntOptions.SetItemChecked(2, hKey.Get_Value(1, KEY_INTOPTIONS, "History") = "YES")
        CheckIntOptions.SetItemChecked(3, hKey.Get_Value(1, KEY_INTOPTIONS, "GeneralTab") = "YES")
        CheckIntOptions.SetItemChecked(4, hKey.Get_Value(1, KEY_INTOPTIONS, "SecAddSites") = "YES")
        CheckIntOptions.SetItemChecked(5, hKey.Get_Value(1, KEY_INTOPTIONS, "SecChangeSettings") = "YES")
        CheckIntOptions.SetItemChecked(6, hKey.Get_Value(1, KEY_INTOPTIONS, "SecurityTab") = "YES")
        CheckIntOptions.SetItemChecked(7, hKey.Get_Value(1, KEY_INTOPTIONS, "PrivacySettings") = "YES")
        CheckIntOptions.SetItemChecked(8, hKey.Get_Value(1, KEY_INTOPTIONS, "PrivacyTab") = "YES")
        CheckIntOptions.SetItemChecked(9, hKey.Get_Value(1, KEY_INTOPTIONS, "FormSuggest") = "YES")
        CheckIntOptions.SetItemChecked(10, hKey.Get_Value(1, KEY_INTOPTIONS, "Profiles") = "YES")
        CheckIntOptions.SetItemChecked(11, hKey.Get_Value(1, KEY_INTOPTIONS, "ContentTab") = "YES")
        ' Two of these value names contain spaces, this one and Connection Settings. They must be
        ' spelled identically in the get and set routines.
        CheckIntOptions.SetItemChecked(12, hKey.Get_Value(1, KEY_INTOPTIONS, "Connwiz Admin Lock") = "YES")
        CheckIntOptions.SetItemChecked(13, hKey.Get_Value(1, KEY_INTOPTIONS, "Connection Settings") = "YES")
        ' ConnectionsTab at index 14 is a separate value from Connection Settings at index 13.
        ' Swapping the two names in only one routine would save each box into the other's value.
        CheckIntOptions.SetItemChecked(14, hKey.Get_Value(1, KEY_INTOPTIONS, "ConnectionsTab") = "YES")
        CheckIntOptions.SetItemChecked(15, hKey.Get_Value(1, KEY_INTOPTIONS, "ResetWebSettings") = "YES")
        CheckIntOptions.SetItemChecked(16, hKey.Get_Value(1, KEY_INTOPTIONS, "ProgramsTab") = "YES")
        ' Index 17 is the last one, which gives the 18 options that mSetIntOptions writes.
        CheckIntOptions.SetItemChecked(17, hKey.Get_Value(1, KEY_INTOPTIONS, "AdvancedTab") = "YES")
    End Sub

    ''' <summary>
    ''' Writes all 18 options on each call. Checked writes 1, and unchecked deletes the value.
    ''' </summary>
    Private Sub mSetIntOptions()
        ' Each index here must name the same value as the same index in mGetIntOptions.
        If CheckIntOptions.GetItemChecked(0) = True Then
            ' mGetIntOptions treats any result other than YES as unchecked. Deleting the value
            ' here for an unchecked box therefore reloads as unchecked without a 0 ever being
            ' written.
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "HomePage", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "HomePage")
        End If

        If CheckIntOptions.GetItemChecked(1) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "Cache", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "Cache")
        End If

        If CheckIntOptions.GetItemChecked(2) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "History", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "History")
        End If

        ' GeneralTab at index 3 follows HomePage, Cache and History, but each one is its own
        ' value, so ticking the tab item writes only GeneralTab.
        If CheckIntOptions.GetItemChecked(3) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "GeneralTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "GeneralTab")
        End If

        If CheckIntOptions.GetItemChecked(4) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "SecAddSites", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "SecAddSites")
        End If

        If CheckIntOptions.GetItemChecked(5) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "SecChangeSettings", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "SecChangeSettings")
        End If

        If CheckIntOptions.GetItemChecked(6) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "SecurityTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "SecurityTab")
        End If

        If CheckIntOptions.GetItemChecked(7) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "PrivacySettings", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "PrivacySettings")
        End If

        If CheckIntOptions.GetItemChecked(8) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "PrivacyTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "PrivacyTab")
        End If

        If CheckIntOptions.GetItemChecked(9) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "FormSuggest", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "FormSuggest")
        End If

        If CheckIntOptions.GetItemChecked(10) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "Profiles", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "Profiles")
        End If

        If CheckIntOptions.GetItemChecked(11) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "ContentTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "ContentTab")
        End If

        If CheckIntOptions.GetItemChecked(12) = True Then
            ' This name is spelled with spaces exactly as at index 12 in mGetIntOptions.
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "Connwiz Admin Lock", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "Connwiz Admin Lock")
        End If

        If CheckIntOptions.GetItemChecked(13) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "Connection Settings", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "Connection Settings")
        End If

        If CheckIntOptions.GetItemChecked(14) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "ConnectionsTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "ConnectionsTab")
        End If

        If CheckIntOptions.GetItemChecked(15) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "ResetWebSettings", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "ResetWebSettings")
        End If

        If CheckIntOptions.GetItemChecked(16) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "ProgramsTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "ProgramsTab")
        End If

        If CheckIntOptions.GetItemChecked(17) = True Then
            Call hKey.Set_NumValue(1, KEY_INTOPTIONS, "AdvancedTab", 1)
        Else
            Call hKey.Delete_Value(1, KEY_INTOPTIONS, "AdvancedTab")
        End If
    End Sub

#End Region

#Region "Set Properties"
    ''' <summary>
    ''' Applies every page of the form in one pass. Each routine writes or deletes its own values
    ''' independently, so a failure in one stops the routines after it.
    ''' </summary>
    Private Sub mSetFinish()
        ' Items on two tabs that share one value: a change on either one goes to both first, so
        ' that the setter running last writes it too.
        Call mSyncShared(CheckGeneral, 8, CheckSM, 0, hKey.Get_Value(1, KEY_EXPLORER, "NoClose") = "YES")
        ' Here is a worked case. NoToolbarCustomize reads YES, so stored is True. If the user
        ' unticks CheckExplorer item 0 while browser item 25 stays ticked, the two differ, both
        ' become False, and both boxes are saved unticked.
        Call mSyncShared(CheckExplorer, 0, CheckInternetExplorer, 25, hKey.Get_Value(1, KEY_EXPLORER, "NoToolbarCustomize") = "YES")
        ' This is the same pairing for NoBandCustomize, linking CheckExplorer item 9 with browser
        ' item 26.
        Call mSyncShared(CheckExplorer, 9, CheckInternetExplorer, 26, hKey.Get_Value(1, KEY_EXPLORER, "NoBandCustomize") = "YES")
        ' For this pair stored is True when StartMenuFavorites under KEY_ADVANCED reads NO, not
        ' YES as in the three pairs above. A tick in this pair therefore matches a stored NO.
        Call mSyncShared(CheckSMXP, 4, CheckSM, 11, hKey.Get_Value(1, KEY_ADVANCED, "StartMenuFavorites") = "NO")
        ' All four syncs run before any setter. A setter that ran first would save its box before
        ' the partner's change had been copied into it.
        Call mSetDiskDrives()
        Call mSetExplorer()
        Call mSetLogon()
        Call mSetSMXP()
        Call mSetSM()
        ' mSetDesktop makes its own mSyncShared call for its item 2 and CheckComputer item 4,
        ' which is why mSetMyComputer must stay after it in this sequence.
        Call mSetDesktop()
        ' SetControl takes applet names from the item text of CheckControl, so GetControl must
        ' have filled the list first, as mGetFirst does when the form loads.
        Call SetControl()
        Call mSetSubControl()
        ' Buttons, browser menus and options tabs are written last among the browser settings. All
        ' three read the current checked state of their lists.
        Call mSetButtons()
        Call mSetMenuInternet()
        Call mSetIntOptions()
        Call mSetStartupOption()
        ' mSetMyComputer runs after mSetDesktop, so the CheckComputer item synced inside
        ' mSetDesktop is saved in its synced state.
        Call mSetMyComputer()
        Call mSetSecurity()
    End Sub

    ''' <summary>
    ''' Both items were loaded with the stored state, so when they differ the user changed one of
    ''' them, and both take the state that differs from the stored one.
    ''' </summary>
    Private Sub mSyncShared(ByVal listA As CheckedListBox, ByVal itemA As Integer, ByVal listB As CheckedListBox, ByVal itemB As Integer, ByVal stored As Boolean)
        ' When both boxes agree, nothing changes, even if both now differ from stored. For
        ' example, with stored False and both ticked, each setter saves a tick as it stands.
        If listA.GetItemChecked(itemA) <> listB.GetItemChecked(itemB) Then
            ' Not stored flips the stored state. With stored False, A ticked and B unticked, both
            ' become ticked, whichever box the user touched.
            listA.SetItemChecked(itemA, Not stored)
            listB.SetItemChecked(itemB, Not stored)
        End If
    End Sub

#End Region

End Class
