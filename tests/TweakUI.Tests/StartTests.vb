Imports TweakUI

''' <summary>
''' Both tests start the program through mainmodule.Main on a UI thread and inspect the form, or its
''' absence, from there.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainOpensTheFormWithEveryTabLoadedFromTheRegistry()
        ' With NoRun = 1 and Start_ShowRun = 0 seeded, both items must load ticked, which shows
        ' that Start_ShowRun is read inverted.
        Seed(Registry.CurrentUser, Policies & "Explorer", "NoRun", 1)
        Seed(Registry.CurrentUser, Advanced, "Start_ShowRun", 0)
        Dim tabs, images As Integer, iconed, noRun, noShowRun As Boolean
        Dim applets As New List(Of String)
        OnUiThread(Sub()
                       ' The callback is registered before Main, which does not return while the
                       ' form is open; pressing Cancel at the end closes the form and lets Main
                       ' return.
                       Later(Function()
                                 Dim form As m_Form = Application.OpenForms.OfType(Of m_Form)().Single()
                                 tabs = form.MainTab.TabCount
                                 images = form.Img_List.Images.Count
                                 iconed = form.Icon IsNot Nothing
                                 noRun = form.CheckGeneral.GetItemChecked(0)
                                 noShowRun = form.CheckSMXP.GetItemChecked(1)
                                 applets.AddRange(form.CheckControl.Items.Cast(Of String)())
                                 form.BtnCancel.PerformClick()
                                 Return True
                             End Function)
                       mainmodule.Main()
                   End Sub)
        Assert.Equal(12, tabs)
        Assert.Equal(14, images)
        Assert.True(iconed)
        Assert.True(noRun)
        Assert.True(noShowRun)
        ' Only the first eight applet names are compared, spelled exactly as the list holds them.
        Assert.Equal({"Administartor Tools", "Folder Options", "Fonts", "Network Connections", "Printers and Faxes",
                      "Scanners and Cameras", "Scheduled Task", "Taskbar and Start Menu"}, applets.Take(8))
    End Sub

    <Fact>
    Public Sub SecondStartIsRefusedWhileOneRuns()
        ' A process under this process's own name stands for the copy that already runs.
        Dim twin As String = Path.Combine(Path.GetTempPath, "twin", Process.GetCurrentProcess.ProcessName)
        Directory.CreateDirectory(Path.GetDirectoryName(twin))
        ' The copy keeps running for 60 seconds under this process's name, which is long enough
        ' for Main to find it.
        File.Copy("/bin/sleep", twin, True)
        Dim running As Process = Process.Start(twin, "60")
        Try
            Dim formsOpen As Integer = -1
            OnUiThread(Sub()
                           ' The refusal is shown in a message box that must be answered before
                           ' Main can go on.
                           Answer("OK")
                           mainmodule.Main()
                           formsOpen = Application.OpenForms.Count
                       End Sub)
            Assert.Equal("Chỉ cho phép chạy một bản duy nhất!", LastText)
            Assert.Equal(0, formsOpen)
        Finally
            ' The copy is killed in Finally so it cannot outlive a failing test.
            running.Kill()
        End Try
    End Sub
End Class
