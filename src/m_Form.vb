' Declares the main settings window: a tabbed form whose pages hold group boxes with checked lists
' of options, plus OK, Cancel and New buttons. Next to the controls sit registry subkey paths, a
' drive-letter array and a matching power-of-two array, all shared by the form's members. The
' constructor builds the controls and shows the form straight away. Disposing the form also ends
' the whole application.
Imports System.ComponentModel
Imports System.Math
Imports Microsoft.Win32

Partial Public Class m_Form
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses.
    ''' InitializeComponent creates each instance, so every field stays Nothing until the
    ''' constructor has called it.
    ''' </summary>
    Friend WithEvents Group_Startup As System.Windows.Forms.GroupBox
    Friend WithEvents TabStartUp As System.Windows.Forms.TabPage
    Friend WithEvents CheckIntOptions As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckSubControl As System.Windows.Forms.CheckedListBox
    Friend WithEvents Img_List As System.Windows.Forms.ImageList
    Friend WithEvents txtLogon As System.Windows.Forms.TextBox
    Friend WithEvents GroupComponents As System.Windows.Forms.GroupBox
    Friend WithEvents TabHelp As System.Windows.Forms.TabPage
    Friend WithEvents GroupCleanup As System.Windows.Forms.GroupBox
    Friend WithEvents CheckComputer As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupComputer As System.Windows.Forms.GroupBox
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents GroupMycomputer As System.Windows.Forms.GroupBox
    Friend WithEvents GroupControl As System.Windows.Forms.GroupBox
    Friend WithEvents GroupExplorerA As System.Windows.Forms.GroupBox
    Friend WithEvents Group_About As System.Windows.Forms.GroupBox
    Friend WithEvents CheckGeneral As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents CheckDisk As System.Windows.Forms.CheckedListBox
    Friend WithEvents Group_Help As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_version As System.Windows.Forms.Label
    Friend WithEvents GroupLogonB As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_copyright As System.Windows.Forms.Label
    Friend WithEvents lbl_appName As System.Windows.Forms.Label
    Friend WithEvents TabMyComputer As System.Windows.Forms.TabPage
    Friend WithEvents lbl_help1 As System.Windows.Forms.Label
    Friend WithEvents lbl_help2 As System.Windows.Forms.Label
    Friend WithEvents lbl_help3 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents lbl_help4 As System.Windows.Forms.Label
    Friend WithEvents lbl_help5 As System.Windows.Forms.Label
    Friend WithEvents lbl_contact As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents GroupDesktopB As System.Windows.Forms.GroupBox
    Friend WithEvents CheckSMXP As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupSMXP As System.Windows.Forms.GroupBox
    Friend WithEvents CheckControl As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnCommand As System.Windows.Forms.Panel
    Friend WithEvents CheckInternetExplorer As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupInternetOptions As System.Windows.Forms.GroupBox
    Friend WithEvents GroupInternetExplorer As System.Windows.Forms.GroupBox
    Friend WithEvents CheckExplorer As System.Windows.Forms.CheckedListBox
    Friend WithEvents Tip As System.Windows.Forms.ToolTip
    Friend WithEvents TabInternet As System.Windows.Forms.TabPage
    Friend WithEvents MainTab As System.Windows.Forms.TabControl
    Friend WithEvents TabCleanup As System.Windows.Forms.TabPage
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabLogon As System.Windows.Forms.TabPage
    Friend WithEvents TabControlPanel As System.Windows.Forms.TabPage
    Friend WithEvents GroupLogonA As System.Windows.Forms.GroupBox
    Friend WithEvents CheckLogon As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupDesktopA As System.Windows.Forms.GroupBox
    Friend WithEvents TabExplorer As System.Windows.Forms.TabPage
    Friend WithEvents CheckDesktop As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupSM As System.Windows.Forms.GroupBox
    Friend WithEvents CheckSM As System.Windows.Forms.CheckedListBox
    Friend WithEvents TabSMXP As System.Windows.Forms.TabPage
    Friend WithEvents TabDesktop As System.Windows.Forms.TabPage
    Friend WithEvents TabSMClassic As System.Windows.Forms.TabPage
#End Region
    ''' <summary>
    ''' These paths name no hive, so the code that opens them picks the root key. Under the classes
    ''' root, the asterisk key holds context-menu handlers for every file type, and the Directory
    ''' key holds those for folders.
    ''' </summary>
    Const KEY_CONTEXT_FILE As String = "*\Shellex\ContextMenuHandlers"
    Const KEY_CONTEXT_FOLDER As String = "Directory\shellex\ContextMenuHandlers"
    Const KEY_NETWORK As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Network"
    Const KEY_ACTIVE As String = "Software\Microsoft\Windows\CurrentVersion\Policies\ActiveDesktop"
    Const KEY_ADVANCED As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced"
    Const KEY_MENU As String = "Control Panel\Desktop"

    ''' <summary>
    ''' KEY_CACHE and KEY_INTTEMP hold the same path, so either name opens the same subkey.
    ''' </summary>
    Const KEY_CACHE As String = "Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache"
    Const KEY_MENUINTERNET As String = "Software\Policies\Microsoft\Internet Explorer\Restrictions"
    Const KEY_INTOPTIONS As String = "Software\Policies\Microsoft\Internet Explorer\Control Panel"
    Const KEY_INTTEMP As String = "Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache"
    ''' <summary>
    ''' SYSTEM\CurrentControlSet is a local-machine path, unlike the Control Panel paths below,
    ''' which live in the per-user hive.
    ''' </summary>
    Const KEY_EVENTLOGS As String = "SYSTEM\CurrentControlSet\Services\EventLog"

    ''' <summary>
    ''' KEY_DESK has the same value as KEY_MENU, and KEY_ICON is its WindowMetrics child.
    ''' </summary>
    Const KEY_ICON As String = "Control Panel\Desktop\WindowMetrics"
    Const KEY_DESK As String = "Control Panel\Desktop"

    Public hKey As RegistryVN = New RegistryVN
    ''' <summary>
    ''' The twenty-six root paths are in drive-letter order, so index 0 is A:\ and index 25 is Z:\.
    ''' </summary>
    Public AR_DISKLABEL As String() = {"A:\", "B:\", "C:\", "D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", _
                   "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
    ''' <summary>
    ''' Entry i equals 2 to the power i, so summing the entries at chosen indexes gives a value with
    ''' one bit set per index. C:\ and D:\ sit at indexes 2 and 3 of AR_DISKLABEL, and their entries
    ''' here give 4 + 8 = 12.
    ''' </summary>
    Public AR_NUM As Integer() = {1, 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048, 4096, 8192, 16384, 32768, 65536, 131072, 262144, _
                               524288, 1048576, 2097152, 4194304, 8388608, 16777216, 33554432, 67108864}

    ''' <summary>
    ''' Show is called inside the constructor, so the window is already visible when the caller
    ''' receives the new reference.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Show()
    End Sub


    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose. When disposing is False, as
        ' on the finalizer path, they are skipped.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
        ' Exit runs after the base dispose whatever the value of disposing, so disposing this form
        ' stops the application's message loops and the program ends.
        Application.Exit()
    End Sub

End Class
