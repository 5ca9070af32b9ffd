' Wraps Windows registry access behind an integer hive selector (0 classes root, 1 current user, 2
' local machine, 3 users) and a subkey path, and reads and writes flag-like values. Every reader
' and writer first calls isExistKey, which creates the subkey when it is absent, so even a read
' leaves the path in place. Get_Value folds binary, numeric and text data into the strings NO,
' YES, TWO or NULL, and the three setters write values that read back through it. Errors appear in
' a message box, except in isExistKey and Delete_Value, which swallow them.
Imports Microsoft.Win32

Public Class RegistryVN

    ' Get key and subkey
    Function Get_ParentKey(ByVal stKey As String) As String
        If stKey.IndexOf("\") > 0 Then
            Return stKey.Substring(0, stKey.LastIndexOf("\"))
        Else
            Return stKey
        End If
    End Function
    ''' <summary>
    ''' Keeps the text after the last backslash, so "Software\App\Opt" gives "Opt". It follows the
    ''' same unchanged-path rule as Get_ParentKey, and a trailing backslash gives an empty string.
    ''' </summary>
    Function Get_ChildKey(ByVal stkey As String) As String
        If stkey.IndexOf("\") > 0 Then
            Return stkey.Substring(stkey.LastIndexOf("\") + 1)
        Else
            Return stkey
        End If
    End Function

    ' Check the key exists, create it and any missing parent if missing
    Function isExistKey(ByVal nSyskey As Integer, ByVal stKey As String) As Boolean
        Dim Sys_Key As RegistryKey
        Select Case nSyskey
            Case 0
                Sys_Key = Registry.ClassesRoot
            Case 1
                Sys_Key = Registry.CurrentUser
            Case 2
                Sys_Key = Registry.LocalMachine
            Case 3
                Sys_Key = Registry.Users
        End Select

        Try
            If Sys_Key.OpenSubKey(stKey) Is Nothing Then
                Sys_Key.CreateSubKey(stKey)
            End If
            Return (True)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    ' Read REGISTRY ITEM
    Function Get_Value(ByVal nSyskey As Integer, ByVal stKey As String, ByVal stValue As String) As String
        Dim Sys_Key As RegistryKey
        Dim value2Bool As Object
        Dim stRe As String
        stRe = ""

        Select Case nSyskey
            Case 0
                Sys_Key = Registry.ClassesRoot
            Case 1
                Sys_Key = Registry.CurrentUser
            Case 2
                Sys_Key = Registry.LocalMachine
            ' Unlike the other methods, any number other than 0 to 2 selects Users here.
            Case Else
                Sys_Key = Registry.Users
        End Select

        Try
            ' Because isExistKey creates a missing key, reading an absent path adds an empty key.
            ' The read then hits the Nothing check below and returns NULL.
            If isExistKey(nSyskey, stKey) = False Then
                Return ("NULL")
            End If

            If Sys_Key.OpenSubKey(stKey).GetValue(stValue) Is Nothing Then
                Return ("NULL")
            End If

            ' Check REG_BINARY value (0 or 2(block value)),  Display : NO, YES or TWO
            If IsArray(Sys_Key.OpenSubKey(stKey).GetValue(stValue)) Then
                value2Bool = Sys_Key.OpenSubKey(stKey).GetValue(stValue)
                Select Case value2Bool(0)
                    Case 0
                        Return ("NO")
                    Case 2
                        Return ("TWO")
                    Case Else
                        Return ("YES")
                End Select
            End If

            ' Check numeric value,  Display : NO, YES or TWO
            If IsNumeric(Sys_Key.OpenSubKey(stKey).GetValue(stValue)) Then
                Select Case Sys_Key.OpenSubKey(stKey).GetValue(stValue)
                    Case 0
                        Return ("NO")
                    Case 2
                        Return ("TWO")
                    Case Else
                        Return ("YES")
                End Select
            End If

            ' Check other String Value
            If IsNumeric(Sys_Key.OpenSubKey(stKey).GetValue(stValue)) = False And _
            IsArray(Sys_Key.OpenSubKey(stKey).GetValue(stValue)) = False Then

                ' Only the listed spellings map to NO; any other text, including an empty string,
                ' reads as YES.
                stRe = Sys_Key.OpenSubKey(stKey).GetValue(stValue)
                Select Case stRe
                    Case "NO"
                        Return ("NO")
                    Case "no"
                        Return ("NO")
                    Case "No"
                        Return ("NO")
                    Case "0"
                        Return ("NO")
                    Case Else
                        Return ("YES")
                End Select
            End If
        Catch ex As Exception
            ' The error is shown to the user, and execution then continues to the NULL return
            ' below.
            MsgBox(ex.ToString)
        End Try

        value2Bool = Nothing
        stRe = Nothing
        Sys_Key.Close()
        ' Reached only after a failed read, which reads as a missing value.
        Return ("NULL")
    End Function

    ' Set REG_DWORD Value 
    Sub Set_NumValue(ByVal nSyskey As Integer, ByVal stKey As String, ByVal stValue As String, ByVal nData As Integer)
        Dim Sys_Key As RegistryKey
        Select Case nSyskey
            Case 0
                Sys_Key = Registry.ClassesRoot
            Case 1
                Sys_Key = Registry.CurrentUser
            Case 2
                Sys_Key = Registry.LocalMachine
            Case 3
                Sys_Key = Registry.Users
        End Select

        Try
            If isExistKey(nSyskey, stKey) Then
                ' An Integer argument makes SetValue store a REG_DWORD. The write happens only
                ' when isExistKey succeeds, so a missing key is created first.
                Sys_Key.OpenSubKey(stKey, True).SetValue(stValue, nData)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Sys_Key.Close()
    End Sub

    ' Set REG_Binary Value
    Sub Set_BinValue(ByVal nSyskey As Integer, ByVal stKey As String, ByVal stValue As String, ByVal nData As Integer)
        Dim Sys_Key As RegistryKey
        Dim ByteS(3), ByteH(3), ByteL(3) As Byte
        ByteL(0) = 1 : ByteL(1) = 0 : ByteL(2) = 0 : ByteL(3) = 0
        ByteS(0) = 0 : ByteS(1) = 0 : ByteS(2) = 0 : ByteS(3) = 0
        ByteH(0) = 2 : ByteH(1) = 0 : ByteH(2) = 0 : ByteH(3) = 0

        Select Case nSyskey
            Case 0
                Sys_Key = Registry.ClassesRoot
            Case 1
                Sys_Key = Registry.CurrentUser
            Case 2
                Sys_Key = Registry.LocalMachine
            Case 3
                Sys_Key = Registry.Users
        End Select

        Try
            If isExistKey(nSyskey, stKey) Then
                ' An nData of 0 writes ByteS and 1 writes ByteL; anything else, such as 5 or -1,
                ' writes ByteH. Get_Value reads these back as NO, YES and TWO.
                Select Case nData
                    Case 0
                        Sys_Key.OpenSubKey(stKey, True).SetValue(stValue, ByteS)
                    Case 1
                        Sys_Key.OpenSubKey(stKey, True).SetValue(stValue, ByteL)
                    Case Else
                        Sys_Key.OpenSubKey(stKey, True).SetValue(stValue, ByteH)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Sys_Key.Close()
        ByteL = Nothing : ByteS = Nothing
    End Sub

    ' Set REG_SZ Value
    Sub Set_TextValue(ByVal nSyskey As Integer, ByVal stKey As String, ByVal stValue As String, ByVal stData As String)
        Dim Sys_Key As RegistryKey
        Select Case nSyskey
            Case 0
                Sys_Key = Registry.ClassesRoot
            Case 1
                Sys_Key = Registry.CurrentUser
            Case 2
                Sys_Key = Registry.LocalMachine
            Case 3
                Sys_Key = Registry.Users
        End Select

        Try
            If isExistKey(nSyskey, stKey) Then
                ' A String argument is stored as REG_SZ. Get_Value reads it back as NO for the
                ' listed spellings or a numeric zero, and otherwise as YES or TWO.
                Sys_Key.OpenSubKey(stKey, True).SetValue(stValue, stData)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Sys_Key.Close()
    End Sub

    ' Delete Registry Item
    Sub Delete_Value(ByVal nSyskey As Integer, ByVal stKey As String, ByVal stValue As String)
        Dim Sys_Key As RegistryKey
        Select Case nSyskey
            Case 0
                Sys_Key = Registry.ClassesRoot
            Case 1
                Sys_Key = Registry.CurrentUser
            Case 2
                Sys_Key = Registry.LocalMachine
            Case 3
                Sys_Key = Registry.Users
        End Select

        Try
            ' And evaluates both sides. The value is deleted only when it is present, so deleting
            ' an absent value changes nothing.
            If isExistKey(nSyskey, stKey) And (Sys_Key.OpenSubKey(stKey).GetValue(stValue) Is Nothing) = False Then
                Sys_Key.OpenSubKey(stKey, True).DeleteValue(stValue)
            End If
        Catch ex As Exception
            ' Failures are dropped without a message, and the jump skips the Close call.
            GoTo STOP_DONE
        End Try
        Sys_Key.Close()
STOP_DONE:
    End Sub
End Class
