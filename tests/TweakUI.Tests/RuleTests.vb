Imports TweakUI

''' <summary>The rules the settings tabs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Every test in this class writes under this current-user subkey, so Get_Value and
    ''' Set_BinValue are driven through root 1 against the same hive that Registry.CurrentUser reads
    ''' back.
    ''' </summary>
    Private Const Scratch As String = "Software\TweakUI Tests"
    Private Const HideDesktopIcons As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\HideDesktopIcons"
    Private Const MyDocuments As String = "{450D8FBA-AD25-11D0-98A8-0800361B1103}"
    Private Const MyComputer As String = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}"

    <Fact>
    Public Sub GetValueMapsEachKindOfStoredValue()
        ' The nine stored values cover DWORDs, binary values whose first byte varies, and strings,
        ' and the expected list gives their mapping: DWORD 2 and a binary value starting with byte
        ' 2 both read as "TWO"; the strings "No" and "0" read as "NO"; any other string, such as
        ' "other", reads as "YES".
        Dim stored As Object() = {0, 1, 2, New Byte() {0, 0, 0, 0}, New Byte() {1, 0, 0, 0}, New Byte() {2, 0, 0, 0}, "No", "0", "other"}
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(Scratch)
        For i As Integer = 0 To stored.Length - 1
            key.SetValue("v" & i, stored(i))
        Next
        Dim reg As New RegistryVN
        Assert.Equal({"NO", "YES", "TWO", "NO", "YES", "TWO", "NO", "NO", "YES"}, Enumerable.Range(0, stored.Length).Select(Function(i) reg.Get_Value(1, Scratch, "v" & i)))
        ' Both a missing value and a missing parent key read as "NULL" rather than throwing.
        Assert.Equal("NULL", reg.Get_Value(1, Scratch, "missing"))
        Assert.Equal("NULL", reg.Get_Value(1, "Software\No Such Parent\Key", "v0"))
    End Sub

    <Fact>
    Public Sub SetBinValueWritesTheFirstByteThatGetValueReads()
        Dim reg As New RegistryVN
        ' Data 7 is outside 0 and 1, and it is stored with first byte 2, which is the byte
        ' Get_Value reports as "TWO".
        For Each data As Integer In {0, 1, 7}
            reg.Set_BinValue(1, Scratch, "bin" & data, data)
        Next
        Assert.Equal(New Byte() {0, 0, 0, 0}, Value(Registry.CurrentUser, Scratch, "bin0"))
        Assert.Equal(New Byte() {1, 0, 0, 0}, Value(Registry.CurrentUser, Scratch, "bin1"))
        Assert.Equal(New Byte() {2, 0, 0, 0}, Value(Registry.CurrentUser, Scratch, "bin7"))
    End Sub

    <Fact>
    Public Sub AllDrivesHiddenIsTheFullMaskBothWays()
        Seed(Registry.CurrentUser, Policies & "Explorer", "NoDrives", 0)
        WithForm(Sub(f)
                     For i As Integer = 0 To 25
                         Tick(f.CheckDisk, i, False)
                     Next
                     f.BtnApply.PerformClick()
                     Assert.Empty(f.CheckDisk.CheckedIndices)
                 End Sub)
        ' Unticking all 26 drive items sets one bit per item index 0 to 25, which gives 2^26 − 1 =
        ' &H3FFFFFF; the list also reloads with nothing ticked after Apply.
        Assert.Equal(&H3FFFFFF, Value(Registry.CurrentUser, Policies & "Explorer", "NoDrives"))
        Seed(Registry.CurrentUser, Policies & "Explorer", "NoDrives", 0)
    End Sub

    <Fact>
    Public Sub DesktopIconsGoUnderHideDesktopIconsWhenThatKeyExists()
        ' Once this key exists, desktop icon choices are read from and written to its two subkeys
        ' instead of NonEnum; the seeded MyDocuments value in NonEnum must not tick item 1.
        Registry.CurrentUser.CreateSubKey(HideDesktopIcons)
        ' A NonEnum copy left from before the key existed; the reader drops it.
        Seed(Registry.CurrentUser, Policies & "NonEnum", MyDocuments, 1)
        Try
            WithForm(Sub(f)
                         Assert.False(f.CheckDesktop.GetItemChecked(1))
                         Tick(f.CheckDesktop, 0)
                         f.BtnApply.PerformClick()
                     End Sub)
            Assert.Equal(1, Value(Registry.CurrentUser, HideDesktopIcons & "\NewStartPanel", MyComputer))
            Assert.Equal(1, Value(Registry.CurrentUser, HideDesktopIcons & "\ClassicStartMenu", MyComputer))
            ' Nothing may be written to NonEnum for the ticked item, and the leftover MyDocuments
            ' value is removed on Apply.
            Assert.Null(Value(Registry.CurrentUser, Policies & "NonEnum", MyComputer))
            Assert.Null(Value(Registry.CurrentUser, Policies & "NonEnum", MyDocuments))
            ' A fresh form reads item 0 back as ticked from HideDesktopIcons alone.
            WithForm(Sub(f) Assert.True(f.CheckDesktop.GetItemChecked(0)))
        Finally
            ' The key is removed in Finally so that tests which expect the NonEnum layout never
            ' see it.
            Registry.CurrentUser.DeleteSubKeyTree(HideDesktopIcons)
        End Try
    End Sub

    ''' <summary>Two items on two tabs that share one value: a change on either survives Apply.</summary>
    <Theory>
    <InlineData("CheckGeneral", 8, "CheckSM", 0, Policies & "Explorer", "NoClose", 1)>
    <InlineData("CheckExplorer", 0, "CheckInternetExplorer", 25, Policies & "Explorer", "NoToolbarCustomize", 1)>
    <InlineData("CheckExplorer", 9, "CheckInternetExplorer", 26, Policies & "Explorer", "NoBandCustomize", 1)>
    <InlineData("CheckSMXP", 4, "CheckSM", 11, Advanced, "StartMenuFavorites", 0)>
    <InlineData("CheckDesktop", 2, "CheckComputer", 4, Policies & "NonEnum", "{208D2C60-3AEA-1069-A2D7-08002B30309D}", 1)>
    Public Sub AChangeOnEitherItemOfASharedValueSurvivesApply(ByVal listA As String, ByVal itemA As Integer, ByVal listB As String, ByVal itemB As Integer, ByVal key As String, ByVal name As String, ByVal ticked As Integer)
        ' InlineData can only carry the list's name, so the list is fetched as a non-public
        ' instance property of the form.
        Dim list As Func(Of m_Form, String, CheckedListBox) = Function(f, field) CType(GetType(m_Form).GetProperty(field, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), CheckedListBox)
        ' Each case starts with the shared value absent.
        Clear(Registry.CurrentUser, key, name)
        WithForm(Sub(f)
                     Tick(list(f, listA), itemA)
                     f.BtnApply.PerformClick()
                     ' Ticking only item A makes item B ticked as well after Apply, because both
                     ' items are loaded from the one value.
                     Assert.True(list(f, listA).GetItemChecked(itemA) And list(f, listB).GetItemChecked(itemB))
                 End Sub)
        ' The ticked column is what a tick writes, for example 0 for StartMenuFavorites, where the
        ' stored meaning is inverted.
        Assert.Equal(ticked, Value(Registry.CurrentUser, key, name))
        WithForm(Sub(f)
                     Tick(list(f, listB), itemB, False)
                     f.BtnApply.PerformClick()
                     Assert.False(list(f, listA).GetItemChecked(itemA) Or list(f, listB).GetItemChecked(itemB))
                 End Sub)
        ' Unticking from the other list deletes the value instead of writing the opposite number.
        Assert.Null(Value(Registry.CurrentUser, key, name))
    End Sub
End Class
