Imports System.Runtime.ExceptionServices

''' <summary>
''' Test helpers: each test drives the form on a UI thread of its own, as a user would, answers its
''' dialogs and reads the registry of the scratch profile that tests/run.sh lays out.
''' </summary>
Public Module Ui
    Public Const Policies As String = "Software\Microsoft\Windows\CurrentVersion\Policies\"
    Public Const Advanced As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced"
    Public Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>Caption and text of the last dialog that Answer answered.</summary>
    Public LastCaption, LastText As String

    ''' <summary>
    ''' Runs body on a new STA thread: Cancel, OK and closing the form call Application.Exit, which
    ''' ends every later dialog of that thread.
    ''' </summary>
    Public Sub OnUiThread(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim thread As New Threading.Thread(Sub()
                                               Try
                                                   body()
                                               Catch ex As Exception
                                                   failure = ExceptionDispatchInfo.Capture(ex)
                                               End Try
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Opens the form on a UI thread, as Main does, hands it to body, then closes it.</summary>
    Public Sub WithForm(ByVal body As Action(Of TweakUI.m_Form))
        OnUiThread(Sub()
                       Dim form As New TweakUI.m_Form
                       Try
                           body(form)
                       Finally
                           form.Dispose()
                       End Try
                   End Sub)
    End Sub

    ''' <summary>A user's click on an item: its tick changes and it is selected, which enables Apply.</summary>
    Public Sub Tick(ByVal list As CheckedListBox, ByVal index As Integer, Optional ByVal value As Boolean = True)
        list.SetItemChecked(index, value)
        list.SelectedIndex = index
    End Sub

    ''' <summary>Runs act once the thread's message loop runs (in Application.Run or a dialog).</summary>
    Public Sub Later(ByVal act As Func(Of Boolean))
        Dim timer As New Timer With {.Interval = 200}
        Dim tries As Integer
        AddHandler timer.Tick, Sub()
                                   tries += 1
                                   If act() Then
                                       timer.Stop()
                                   ElseIf tries > 50 Then
                                       timer.Stop()
                                       Application.Exit()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next dialog as a user would: types fileName into the file dialog when given, then
    ''' clicks the button with that text. With no dialog after 10 s, every window is closed.
    ''' </summary>
    Public Sub Answer(ByVal button As String, Optional ByVal fileName As String = Nothing)
        LastCaption = Nothing
        LastText = Nothing
        Later(Function()
                  Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not TypeOf f Is TweakUI.m_Form)
                  If dialog Is Nothing Then Return False
                  LastCaption = dialog.Text
                  LastText = CStr(dialog.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dialog))
                  If fileName IsNot Nothing Then dialog.Controls.OfType(Of ComboBox)()(1).Text = fileName
                  dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                  Return True
              End Function)
    End Sub

    Public Sub Seed(ByVal hive As RegistryKey, ByVal key As String, ByVal name As String, ByVal value As Object)
        hive.CreateSubKey(key).SetValue(name, value)
    End Sub

    ''' <summary>The value, or Nothing when it or its key is missing.</summary>
    Public Function Value(ByVal hive As RegistryKey, ByVal key As String, ByVal name As String) As Object
        Return hive.OpenSubKey(key)?.GetValue(name)
    End Function

    Public Sub Clear(ByVal hive As RegistryKey, ByVal key As String, ByVal name As String)
        hive.OpenSubKey(key, True)?.DeleteValue(name, False)
    End Sub

    ''' <summary>Every key and value of the four hives, as text.</summary>
    Public Function Snapshot() As String
        Dim text As New Text.StringBuilder
        For Each hive As RegistryKey In {Registry.ClassesRoot, Registry.CurrentUser, Registry.LocalMachine, Registry.Users}
            Dump(hive, text)
        Next
        Return text.ToString
    End Function

    Private Sub Dump(ByVal key As RegistryKey, ByVal text As Text.StringBuilder)
        text.AppendLine(key.Name)
        For Each name As String In key.GetValueNames
            Dim data As Object = key.GetValue(name)
            text.AppendLine(name & "=" & If(TypeOf data Is Byte(), BitConverter.ToString(CType(data, Byte())), CStr(data)))
        Next
        For Each name As String In key.GetSubKeyNames
            Dump(key.OpenSubKey(name), text)
        Next
    End Sub
End Module
