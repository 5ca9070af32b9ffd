Partial Class m_Form
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(m_Form))
        Me.MainTab = New System.Windows.Forms.TabControl
        Me.TabGeneral = New System.Windows.Forms.TabPage
        Me.GroupGeneral = New System.Windows.Forms.GroupBox
        Me.CheckGeneral = New System.Windows.Forms.CheckedListBox
        Me.TabMyComputer = New System.Windows.Forms.TabPage
        Me.GroupComputer = New System.Windows.Forms.GroupBox
        Me.CheckComputer = New System.Windows.Forms.CheckedListBox
        Me.GroupMycomputer = New System.Windows.Forms.GroupBox
        Me.CheckDisk = New System.Windows.Forms.CheckedListBox
        Me.TabExplorer = New System.Windows.Forms.TabPage
        Me.GroupExplorerA = New System.Windows.Forms.GroupBox
        Me.CheckExplorer = New System.Windows.Forms.CheckedListBox
        Me.TabLogon = New System.Windows.Forms.TabPage
        Me.GroupLogonB = New System.Windows.Forms.GroupBox
        Me.CheckLogon = New System.Windows.Forms.CheckedListBox
        Me.GroupLogonA = New System.Windows.Forms.GroupBox
        Me.txtLogon = New System.Windows.Forms.TextBox
        Me.TabControlPanel = New System.Windows.Forms.TabPage
        Me.GroupComponents = New System.Windows.Forms.GroupBox
        Me.CheckSubControl = New System.Windows.Forms.CheckedListBox
        Me.GroupControl = New System.Windows.Forms.GroupBox
        Me.CheckControl = New System.Windows.Forms.CheckedListBox
        Me.TabInternet = New System.Windows.Forms.TabPage
        Me.GroupInternetExplorer = New System.Windows.Forms.GroupBox
        Me.CheckInternetExplorer = New System.Windows.Forms.CheckedListBox
        Me.GroupInternetOptions = New System.Windows.Forms.GroupBox
        Me.CheckIntOptions = New System.Windows.Forms.CheckedListBox
        Me.TabCleanup = New System.Windows.Forms.TabPage
        Me.BtnClean = New System.Windows.Forms.Button
        Me.Img_List = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupCleanup = New System.Windows.Forms.GroupBox
        Me.CheckClear = New System.Windows.Forms.CheckedListBox
        Me.TabHelp = New System.Windows.Forms.TabPage
        Me.Group_About = New System.Windows.Forms.GroupBox
        Me.lbl_version = New System.Windows.Forms.Label
        Me.lbl_copyright = New System.Windows.Forms.Label
        Me.lbl_appName = New System.Windows.Forms.Label
        Me.Group_Help = New System.Windows.Forms.GroupBox
        Me.lbl_help1 = New System.Windows.Forms.Label
        Me.lbl_help2 = New System.Windows.Forms.Label
        Me.lbl_help3 = New System.Windows.Forms.Label
        Me.lbl_help4 = New System.Windows.Forms.Label
        Me.lbl_help5 = New System.Windows.Forms.Label
        Me.lbl_contact = New System.Windows.Forms.Label
        Me.TabStartUp = New System.Windows.Forms.TabPage
        Me.BtnDelStartup = New System.Windows.Forms.Button
        Me.Group_Startup = New System.Windows.Forms.GroupBox
        Me.CheckStartup = New System.Windows.Forms.CheckedListBox
        Me.BtnNew = New System.Windows.Forms.Button
        Me.Op_Startup = New System.Windows.Forms.CheckBox
        Me.TabDesktop = New System.Windows.Forms.TabPage
        Me.GroupDesktopB = New System.Windows.Forms.GroupBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.MenuSpeed = New System.Windows.Forms.TrackBar
        Me.GroupDesktopA = New System.Windows.Forms.GroupBox
        Me.CheckDesktop = New System.Windows.Forms.CheckedListBox
        Me.TabSMXP = New System.Windows.Forms.TabPage
        Me.GroupSMXP = New System.Windows.Forms.GroupBox
        Me.CheckSMXP = New System.Windows.Forms.CheckedListBox
        Me.TabSMClassic = New System.Windows.Forms.TabPage
        Me.GroupSM = New System.Windows.Forms.GroupBox
        Me.CheckSM = New System.Windows.Forms.CheckedListBox
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnApply = New System.Windows.Forms.Button
        Me.Open_File = New System.Windows.Forms.OpenFileDialog
        Me.Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.mHelp = New System.Windows.Forms.HelpProvider
        Me.pnCommand = New System.Windows.Forms.Panel
        Me.MainTab.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.GroupGeneral.SuspendLayout()
        Me.TabMyComputer.SuspendLayout()
        Me.GroupComputer.SuspendLayout()
        Me.GroupMycomputer.SuspendLayout()
        Me.TabExplorer.SuspendLayout()
        Me.GroupExplorerA.SuspendLayout()
        Me.TabLogon.SuspendLayout()
        Me.GroupLogonB.SuspendLayout()
        Me.GroupLogonA.SuspendLayout()
        Me.TabControlPanel.SuspendLayout()
        Me.GroupComponents.SuspendLayout()
        Me.GroupControl.SuspendLayout()
        Me.TabInternet.SuspendLayout()
        Me.GroupInternetExplorer.SuspendLayout()
        Me.GroupInternetOptions.SuspendLayout()
        Me.TabCleanup.SuspendLayout()
        Me.GroupCleanup.SuspendLayout()
        Me.TabHelp.SuspendLayout()
        Me.Group_About.SuspendLayout()
        Me.Group_Help.SuspendLayout()
        Me.TabStartUp.SuspendLayout()
        Me.Group_Startup.SuspendLayout()
        Me.TabDesktop.SuspendLayout()
        Me.GroupDesktopB.SuspendLayout()
        CType(Me.MenuSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupDesktopA.SuspendLayout()
        Me.TabSMXP.SuspendLayout()
        Me.GroupSMXP.SuspendLayout()
        Me.TabSMClassic.SuspendLayout()
        Me.GroupSM.SuspendLayout()
        Me.pnCommand.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.TabGeneral)
        Me.MainTab.Controls.Add(Me.TabMyComputer)
        Me.MainTab.Controls.Add(Me.TabExplorer)
        Me.MainTab.Controls.Add(Me.TabLogon)
        Me.MainTab.Controls.Add(Me.TabControlPanel)
        Me.MainTab.Controls.Add(Me.TabInternet)
        Me.MainTab.Controls.Add(Me.TabCleanup)
        Me.MainTab.Controls.Add(Me.TabHelp)
        Me.MainTab.Controls.Add(Me.TabStartUp)
        Me.MainTab.Controls.Add(Me.TabDesktop)
        Me.MainTab.Controls.Add(Me.TabSMXP)
        Me.MainTab.Controls.Add(Me.TabSMClassic)
        Me.MainTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainTab.HotTrack = True
        Me.MainTab.ImageList = Me.Img_List
        Me.MainTab.Location = New System.Drawing.Point(0, 0)
        Me.MainTab.Multiline = True
        Me.MainTab.Name = "MainTab"
        Me.MainTab.SelectedIndex = 0
        Me.MainTab.Size = New System.Drawing.Size(410, 448)
        Me.MainTab.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.MainTab.TabIndex = 0
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.GroupGeneral)
        Me.TabGeneral.ImageIndex = 7
        Me.TabGeneral.Location = New System.Drawing.Point(4, 61)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Size = New System.Drawing.Size(402, 383)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "Security"
        '
        'GroupGeneral
        '
        Me.GroupGeneral.Controls.Add(Me.CheckGeneral)
        Me.GroupGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupGeneral.Location = New System.Drawing.Point(0, 0)
        Me.GroupGeneral.Name = "GroupGeneral"
        Me.GroupGeneral.Size = New System.Drawing.Size(402, 383)
        Me.GroupGeneral.TabIndex = 0
        Me.GroupGeneral.TabStop = False
        Me.GroupGeneral.Text = "Bảo mật cho hệ thống của bạn:"
        '
        'CheckGeneral
        '
        Me.CheckGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckGeneral.HorizontalScrollbar = True
        Me.CheckGeneral.Items.AddRange(New Object() {"Vô hiệu hóa cửa sổ Run.", "Vô hiệu hóa Control Panel.", "Vô hiệu hóa chức năng Update Windows.", "Vô hiệu hóa Display Settings trên Desktop.", "Vô hiệu hóa phím Windows trên bàn phím.", "Vô hiệu hóa công cụ Registry Editor.", "Vô hiệu hóa công cụ Task Manager.", "Vô hiệu hóa chức năng Log off.", "Vô hiệu hóa chức năng Shut down.", "Vô hiệu hóa chức năng Lock Computer.", "Vô hiệu hóa chức năng Change Password.", "Vô hiệu hóa thông báo ""Low Disk Space"".", "Không cho phép thay đổi My Documents.", "Không cho phép thay đổi My Pictures.", "Không cho phép thay đổi My Music.", "Không cho phép thay đổi Favorites.", "Không cho phép truy cập ổ đĩa rời với người dùng cấp dưới.", "Không cho phép truy cập ổ đĩa mềm với người dùng cấp dưới.", "Không cho phép truy cập ổ CD-Rom với người dùng cấp dưới.", "Không cho phép truy cập Event Logs với người dùng cấp dưới."})
        Me.CheckGeneral.Location = New System.Drawing.Point(3, 18)
        Me.CheckGeneral.Name = "CheckGeneral"
        Me.CheckGeneral.ScrollAlwaysVisible = True
        Me.CheckGeneral.Size = New System.Drawing.Size(396, 361)
        Me.CheckGeneral.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckGeneral, "Những thiết lập bảo mật cấp thấp cho PC của bạn")
        '
        'TabMyComputer
        '
        Me.TabMyComputer.Controls.Add(Me.GroupComputer)
        Me.TabMyComputer.Controls.Add(Me.GroupMycomputer)
        Me.TabMyComputer.ImageIndex = 4
        Me.TabMyComputer.Location = New System.Drawing.Point(4, 61)
        Me.TabMyComputer.Name = "TabMyComputer"
        Me.TabMyComputer.Size = New System.Drawing.Size(402, 383)
        Me.TabMyComputer.TabIndex = 6
        Me.TabMyComputer.Text = "My Computer"
        '
        'GroupComputer
        '
        Me.GroupComputer.Controls.Add(Me.CheckComputer)
        Me.GroupComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupComputer.Location = New System.Drawing.Point(0, 184)
        Me.GroupComputer.Name = "GroupComputer"
        Me.GroupComputer.Size = New System.Drawing.Size(402, 199)
        Me.GroupComputer.TabIndex = 1
        Me.GroupComputer.TabStop = False
        Me.GroupComputer.Text = "Những tối ưu cho My Computer."
        '
        'CheckComputer
        '
        Me.CheckComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckComputer.HorizontalScrollbar = True
        Me.CheckComputer.Items.AddRange(New Object() {"Ẩn  My Documents trong My Computer.", "Ẩn Shared Documents trong My Computer.", "Ẩn Control Panel trong My Computer.", "Ẩn Web Folder trong My Computer.", "Ẩn My Network Places trong My Computer.", "Ẩn menu Map/ Disconnect Network Drives.. trong menu Context khi click phải tr" & _
                    "ên My Computer.", "Ẩn  menu Manage trong menu Context khi click phải trên My Computer.", "Ẩn  menu Properties trong menu Context khi click phải trên My Computer.", "Không cho phép truy cập các ổ đĩa đã đặt thuộc tính ẩn ở phần trên (nếu có)."})
        Me.CheckComputer.Location = New System.Drawing.Point(3, 18)
        Me.CheckComputer.Name = "CheckComputer"
        Me.CheckComputer.ScrollAlwaysVisible = True
        Me.CheckComputer.Size = New System.Drawing.Size(396, 178)
        Me.CheckComputer.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckComputer, "Những thiết lập để tối ưu hóa cho cho My Computer và các thành phần con của nó.")
        '
        'GroupMycomputer
        '
        Me.GroupMycomputer.Controls.Add(Me.CheckDisk)
        Me.GroupMycomputer.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupMycomputer.Location = New System.Drawing.Point(0, 0)
        Me.GroupMycomputer.Name = "GroupMycomputer"
        Me.GroupMycomputer.Size = New System.Drawing.Size(402, 184)
        Me.GroupMycomputer.TabIndex = 0
        Me.GroupMycomputer.TabStop = False
        Me.GroupMycomputer.Text = "Bỏ dấu check để ẩn các ổ đĩa trong My Computer."
        '
        'CheckDisk
        '
        Me.CheckDisk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckDisk.HorizontalScrollbar = True
        Me.CheckDisk.Items.AddRange(New Object() {"A:\", "B:\", "C:\", "D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"})
        Me.CheckDisk.Location = New System.Drawing.Point(3, 18)
        Me.CheckDisk.MultiColumn = True
        Me.CheckDisk.Name = "CheckDisk"
        Me.CheckDisk.ScrollAlwaysVisible = True
        Me.CheckDisk.Size = New System.Drawing.Size(396, 163)
        Me.CheckDisk.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckDisk, "Bỏ dấu check để ẩn các ổ đĩa.")
        '
        'TabExplorer
        '
        Me.TabExplorer.Controls.Add(Me.GroupExplorerA)
        Me.TabExplorer.ImageIndex = 2
        Me.TabExplorer.Location = New System.Drawing.Point(4, 61)
        Me.TabExplorer.Name = "TabExplorer"
        Me.TabExplorer.Size = New System.Drawing.Size(402, 383)
        Me.TabExplorer.TabIndex = 5
        Me.TabExplorer.Text = "Explorer"
        '
        'GroupExplorerA
        '
        Me.GroupExplorerA.Controls.Add(Me.CheckExplorer)
        Me.GroupExplorerA.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupExplorerA.Location = New System.Drawing.Point(0, 0)
        Me.GroupExplorerA.Name = "GroupExplorerA"
        Me.GroupExplorerA.Size = New System.Drawing.Size(402, 264)
        Me.GroupExplorerA.TabIndex = 0
        Me.GroupExplorerA.TabStop = False
        Me.GroupExplorerA.Text = "Tối ưu hóa Windows Explorer"
        '
        'CheckExplorer
        '
        Me.CheckExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckExplorer.HorizontalScrollbar = True
        Me.CheckExplorer.Items.AddRange(New Object() {"Không hiển thị menu Customizes... trên Toolbar của Explorer.", "Không hiển thị menu Folder Options trong Explorer.", "Không hiển thị menu File của Explorer.", "Không hiển thị  menu khi click phải trên Desktop và Explorer.", "Không hiển thị dòng chữ ""Shortcut to ..."" trong các Shortcut.", "Không hiển thị hình đặc trưng trong các Shortcut.", "Hiển thị menu Copy to, Move to vào menu Context.", "Không cho phép chỉnh sửa kiểu tập tin trong Folder Options.", "Không cho phép ghi đĩa CD-R trực tiếp từ Explorer.", "Không cho thêm, bớt các Toolbar của Explorer.", "Không cho phép cập nhật thời gian truy cập files/folders.", "Không cho phép CD-Rom chạy tự động.", "Không cho phép nhân vật hoạt hình trong cửa sổ Search.", "Không hiển thị ""Back"" trong hộp thoại Open/Save", "Không hiển thị thanh liên kết trong hộp thoại Open/Save.", "Không ghi ghi nhớ đường dẫn trong hộp thoại Open/Save.", "Không dùng thùng rác-xóa vĩnh viễn. "})
        Me.CheckExplorer.Location = New System.Drawing.Point(3, 18)
        Me.CheckExplorer.Name = "CheckExplorer"
        Me.CheckExplorer.ScrollAlwaysVisible = True
        Me.CheckExplorer.Size = New System.Drawing.Size(396, 243)
        Me.CheckExplorer.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckExplorer, "Thiết lập để tối ưu các chức năng và thành phần của Windows Explorer.")
        '
        'TabLogon
        '
        Me.TabLogon.Controls.Add(Me.GroupLogonB)
        Me.TabLogon.Controls.Add(Me.GroupLogonA)
        Me.TabLogon.ImageIndex = 9
        Me.TabLogon.Location = New System.Drawing.Point(4, 61)
        Me.TabLogon.Name = "TabLogon"
        Me.TabLogon.Size = New System.Drawing.Size(402, 383)
        Me.TabLogon.TabIndex = 1
        Me.TabLogon.Text = "Log on"
        '
        'GroupLogonB
        '
        Me.GroupLogonB.Controls.Add(Me.CheckLogon)
        Me.GroupLogonB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupLogonB.Location = New System.Drawing.Point(0, 184)
        Me.GroupLogonB.Name = "GroupLogonB"
        Me.GroupLogonB.Size = New System.Drawing.Size(402, 199)
        Me.GroupLogonB.TabIndex = 1
        Me.GroupLogonB.TabStop = False
        Me.GroupLogonB.Text = "Các tối ưu hóa liên quan đến Log on:"
        '
        'CheckLogon
        '
        Me.CheckLogon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckLogon.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLogon.HorizontalScrollbar = True
        Me.CheckLogon.Items.AddRange(New Object() {"Hiển thị tên người đăng nhập cuối cùng khi Logon lần sau.", "Hiển thị nút ""Shut down"" trong hộp thoại Logon.", "Hiển thị hộp thoại Log on thay cho màn hình Logon - XP.", "Vô hiệu Screen Saver khi Logon.", "Vô hiệu tổ hợp phím Ctrl + Alt + Del khi Logon.", "Vô hiệu phím Shift khi Logon.", "Yêu cầu nhập mật khẩu khi Unlock và thoát khỏi Screen Saver.", "Yêu cầu mật khẩu phải là a-z, 0-9. "})
        Me.CheckLogon.Location = New System.Drawing.Point(3, 18)
        Me.CheckLogon.Name = "CheckLogon"
        Me.CheckLogon.ScrollAlwaysVisible = True
        Me.CheckLogon.Size = New System.Drawing.Size(396, 178)
        Me.CheckLogon.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckLogon, "Những tối ưu liên quan đến Log On")
        '
        'GroupLogonA
        '
        Me.GroupLogonA.Controls.Add(Me.txtLogon)
        Me.GroupLogonA.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupLogonA.Location = New System.Drawing.Point(0, 0)
        Me.GroupLogonA.Name = "GroupLogonA"
        Me.GroupLogonA.Size = New System.Drawing.Size(402, 184)
        Me.GroupLogonA.TabIndex = 0
        Me.GroupLogonA.TabStop = False
        Me.GroupLogonA.Text = "Dòng thông báo trên cửa sổ Log on:"
        '
        'txtLogon
        '
        Me.txtLogon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLogon.Location = New System.Drawing.Point(3, 18)
        Me.txtLogon.Multiline = True
        Me.txtLogon.Name = "txtLogon"
        Me.txtLogon.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLogon.Size = New System.Drawing.Size(396, 163)
        Me.txtLogon.TabIndex = 0
        Me.txtLogon.Text = ""
        Me.Tip.SetToolTip(Me.txtLogon, "Nội dung sẽ hiển thị trong cửa sổ Log On của bạn. Sẵn sàng hiển thị tiếng Việt Un" & _
                "icode.")
        '
        'TabControlPanel
        '
        Me.TabControlPanel.Controls.Add(Me.GroupComponents)
        Me.TabControlPanel.Controls.Add(Me.GroupControl)
        Me.TabControlPanel.ImageIndex = 0
        Me.TabControlPanel.Location = New System.Drawing.Point(4, 61)
        Me.TabControlPanel.Name = "TabControlPanel"
        Me.TabControlPanel.Size = New System.Drawing.Size(402, 383)
        Me.TabControlPanel.TabIndex = 7
        Me.TabControlPanel.Text = "Control Panel"
        '
        'GroupComponents
        '
        Me.GroupComponents.Controls.Add(Me.CheckSubControl)
        Me.GroupComponents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupComponents.Location = New System.Drawing.Point(0, 184)
        Me.GroupComponents.Name = "GroupComponents"
        Me.GroupComponents.Size = New System.Drawing.Size(402, 199)
        Me.GroupComponents.TabIndex = 1
        Me.GroupComponents.TabStop = False
        Me.GroupComponents.Text = "Tối ưu cho các thành phần của Control Panel"
        Me.Tip.SetToolTip(Me.GroupComponents, "Cân nhắc để tối ưu cho các thành phần của Control Panel.")
        '
        'CheckSubControl
        '
        Me.CheckSubControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckSubControl.HorizontalScrollbar = True
        Me.CheckSubControl.Items.AddRange(New Object() {"Không cho phép xoá, sửa các phần mềm đã cài đặt trong Add/Remove Programs.", "Không cho phép hiện các nút ""Change"", ""Remove"" trong  Add/Remove Programs.", "Không cho phép cài đặt ứng dụng từ ổ mềm, CD-Rom trong Add/Remove Programs. ", "Không cho phép cài đặt ứng dụng từ Internet trong Add/Remove Programs. ", "Không cho phép cài đặt ứng dụng từ Network trong Add/Remove Programs. ", "Tắt Tab ""Add new Programs""  trong Add/Remove Programs.", "Tắt Tab ""Add and Remove Windows Components"" trong Add and Remove Windows" & _
                    " Components.", "Tắt Tab Appearance trong Display Properties.", "Tắt Tab Themes trong Display Properties.", "Tắt Tab Settings trong Display Properties.", "Tắt Tab Screen Saver trong Display Properties.", "Tắt Tab Desktop trong Display Properties."})
        Me.CheckSubControl.Location = New System.Drawing.Point(3, 18)
        Me.CheckSubControl.Name = "CheckSubControl"
        Me.CheckSubControl.ScrollAlwaysVisible = True
        Me.CheckSubControl.Size = New System.Drawing.Size(396, 178)
        Me.CheckSubControl.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckSubControl, "Thiết lập để tối ưu hóa cho Control Panel và thành phần con của chúng.")
        '
        'GroupControl
        '
        Me.GroupControl.Controls.Add(Me.CheckControl)
        Me.GroupControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl.Name = "GroupControl"
        Me.GroupControl.Size = New System.Drawing.Size(402, 184)
        Me.GroupControl.TabIndex = 0
        Me.GroupControl.TabStop = False
        Me.GroupControl.Text = "Bỏ dấu check để ẩn các thành phần của Control Panel "
        '
        'CheckControl
        '
        Me.CheckControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckControl.HorizontalScrollbar = True
        Me.CheckControl.Location = New System.Drawing.Point(3, 18)
        Me.CheckControl.Name = "CheckControl"
        Me.CheckControl.ScrollAlwaysVisible = True
        Me.CheckControl.Size = New System.Drawing.Size(396, 163)
        Me.CheckControl.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckControl, "Bỏ dấu check để ẩn các thành phần của Control Panel.")
        '
        'TabInternet
        '
        Me.TabInternet.Controls.Add(Me.GroupInternetExplorer)
        Me.TabInternet.Controls.Add(Me.GroupInternetOptions)
        Me.TabInternet.ImageIndex = 3
        Me.TabInternet.Location = New System.Drawing.Point(4, 61)
        Me.TabInternet.Name = "TabInternet"
        Me.TabInternet.Size = New System.Drawing.Size(402, 383)
        Me.TabInternet.TabIndex = 9
        Me.TabInternet.Text = "Internet"
        '
        'GroupInternetExplorer
        '
        Me.GroupInternetExplorer.Controls.Add(Me.CheckInternetExplorer)
        Me.GroupInternetExplorer.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupInternetExplorer.Location = New System.Drawing.Point(0, 0)
        Me.GroupInternetExplorer.Name = "GroupInternetExplorer"
        Me.GroupInternetExplorer.Size = New System.Drawing.Size(402, 184)
        Me.GroupInternetExplorer.TabIndex = 0
        Me.GroupInternetExplorer.TabStop = False
        Me.GroupInternetExplorer.Text = "Tối ưu hóa cho Internet Explorer"
        '
        'CheckInternetExplorer
        '
        Me.CheckInternetExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckInternetExplorer.HorizontalScrollbar = True
        Me.CheckInternetExplorer.Items.AddRange(New Object() {"Ẩn nút ""Back"" trên Toolbar Standard Buttons.", "Ẩn nút ""Forward"" trên Toolbar Stadard Buttons.", "Ẩn nút ""Stop"" trên Toolbar Standard Buttons.", "Ẩn nút ""Refresh"" trên Toolbar Standard Buttons.", "Ẩn nút ""Home"" trên Toolbar Standard Buttons.", "Ẩn nút ""Search"" trên Toolbar Standard Buttons.", "Ẩn nút ""Favorites"" trên Toolbar Standard Buttons.", "Ẩn nút ""Folder"" trên Toolbar Standard Buttons.", "Ẩn nút ""Media"" trên Toolbar Standard Buttons.", "Ẩn nút ""H" & _
                    "istory"" trên Toolbar Standard Buttons.", "Ẩn nút ""FullScreens"" trên Toolbar Standard Buttons.", "Ẩn nút ""Tools"" trên Toolbar Standard Buttons.", "Ẩn nút ""MailNews"" trên Toolbar Standard Buttons.", "Ẩn nút ""Size"" trên Toolbar Standard Buttons.", "Ẩn nút ""Print"" trên Toolbar Standard Buttons.", "Ẩn nút ""Edit"" trên Toolbar Standard Buttons.", "Ẩn nút ""Discussions""  trên Toolbar Standard Buttons.", "Ẩn nút ""Cut"" trên Toolbar Standard Buttons.", "Ẩn " & _
                    "nút ""Copy"" trên Toolbar Standard Buttons.", "Ẩn nút ""Paste"" trên Toolbar Standard Buttons.", "Ẩn nút ""Encoding"" trên Toolbar Standard Buttons.", "Ẩn nút ""Print PreView"" trên Tollbar Standard Buttons.", "Ẩn Toolbar ""Address"" trong Internet Explorer.", "Ẩn Toolbar ""Standard Buttons"" trong Internet Explorer.", "Ẩn Toolbar ""Links"" trong Internet Explorer.", "Vô hiệu menu Customizes... trên Toolbar của Internet Explorer.", "Vô hiệu ch" & _
                    "ức năng thêm, bớt các Toolbar của Internet  Explorer.", "Vô hiệu nút Close của Internet Explorer.", "Vô hiệu menu Context trong cửa sổ Explorer.", "Vô hiệu menu Internet Options.", "Vô hiệu menu Favorites.", "Vô hiệu menu ""Save As"" trong menu File.", "Vô hiệu menu ""New"" trong menu File.", "Vô hiệu menu ""Open"" trong menu File.", "Vô hiệu menu ""Find Files"" trong menu Edit.", "Vô hiệu chức năng chọn đường dẫn đích khi download.", "Vô hiệu menu F" & _
                    "ullScreens.", "Vô hiệu menu View Source.", "Vô hiệu menu Print và Print PreView.", "Vô hiệu menu ""Tip of the Day"" trên menu Help.", "Vô hiệu menu ""Send Feeback"" trên menu Help.", "Vô hiệu menu ""For NetScape Users"" trên menu Help.", "Vô hiệu toàn bộ menu Help."})
        Me.CheckInternetExplorer.Location = New System.Drawing.Point(3, 18)
        Me.CheckInternetExplorer.Name = "CheckInternetExplorer"
        Me.CheckInternetExplorer.ScrollAlwaysVisible = True
        Me.CheckInternetExplorer.Size = New System.Drawing.Size(396, 163)
        Me.CheckInternetExplorer.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckInternetExplorer, "Thiết lập để tối ưu hóa cho Internet Explorer.")
        '
        'GroupInternetOptions
        '
        Me.GroupInternetOptions.Controls.Add(Me.CheckIntOptions)
        Me.GroupInternetOptions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupInternetOptions.Location = New System.Drawing.Point(0, 191)
        Me.GroupInternetOptions.Name = "GroupInternetOptions"
        Me.GroupInternetOptions.Size = New System.Drawing.Size(402, 192)
        Me.GroupInternetOptions.TabIndex = 0
        Me.GroupInternetOptions.TabStop = False
        Me.GroupInternetOptions.Text = "Tối ưu hóa Inernet Options"
        '
        'CheckIntOptions
        '
        Me.CheckIntOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckIntOptions.HorizontalScrollbar = True
        Me.CheckIntOptions.Items.AddRange(New Object() {"Vô hiệu mục ""Home Page"" trong tab General.", "Vô hiệu mục ""Temporary Internet files"" trong tab General.", "Vô hiệu mục ""History"" trong tab General.", "Vô hiệu toàn bộ tab General.", "Vô hiệu việc ""Add..."" khi nhấn nút ""Sites..."" trong tab Security.", "Vô hiệu mục ""Security level for this zone"" trong tab Security.", "Vô hiệu toàn bộ tab Security.", "Vô hiệu mục ""Settings"" trong tab Privacy.", "Vô hiệu toàn bộ tab Privacy.", "Vô h" & _
                    "iệu nút ""AutoComplete..."" trong tab Content.", "Vô hiệu nút ""My Profiles..."" trong tab Content.", "Vô hiệu toàn bộ tab Content.", "Vô hiệu nút ""Setup"" trong tab Connections.", "Vô hiệu hóa mục ""Settings"" và ""LAN Settings"" trong tab Connections.", "Vô hiệu toàn bộ tab Connections.", "Vô hiệu nút ""Reset Web Settings"" trong tab Programs.", "Vô hiệu toàn bộ tab Programs.", "Vô hiệu toàn bộ tab Advanced. "})
        Me.CheckIntOptions.Location = New System.Drawing.Point(3, 18)
        Me.CheckIntOptions.Name = "CheckIntOptions"
        Me.CheckIntOptions.ScrollAlwaysVisible = True
        Me.CheckIntOptions.Size = New System.Drawing.Size(396, 171)
        Me.CheckIntOptions.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckIntOptions, "Thiết lập để tôi ưu hóa cho Internet Options.")
        '
        'TabCleanup
        '
        Me.TabCleanup.Controls.Add(Me.BtnClean)
        Me.TabCleanup.Controls.Add(Me.GroupCleanup)
        Me.TabCleanup.ImageIndex = 6
        Me.TabCleanup.Location = New System.Drawing.Point(4, 61)
        Me.TabCleanup.Name = "TabCleanup"
        Me.TabCleanup.Size = New System.Drawing.Size(402, 383)
        Me.TabCleanup.TabIndex = 8
        Me.TabCleanup.Text = "Clean up"
        '
        'BtnClean
        '
        Me.BtnClean.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClean.ImageIndex = 10
        Me.BtnClean.ImageList = Me.Img_List
        Me.BtnClean.Location = New System.Drawing.Point(336, 216)
        Me.BtnClean.Name = "BtnClean"
        Me.BtnClean.Size = New System.Drawing.Size(56, 24)
        Me.BtnClean.TabIndex = 2
        Me.BtnClean.Text = "Xoá "
        Me.BtnClean.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tip.SetToolTip(Me.BtnClean, "Xóa những danh sách đã chọn.")
        '
        'Img_List
        '
        Me.Img_List.ImageSize = New System.Drawing.Size(16, 16)
        Me.Img_List.ImageStream = CType(resources.GetObject("Img_List.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img_List.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupCleanup
        '
        Me.GroupCleanup.Controls.Add(Me.CheckClear)
        Me.GroupCleanup.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupCleanup.Location = New System.Drawing.Point(0, 0)
        Me.GroupCleanup.Name = "GroupCleanup"
        Me.GroupCleanup.Size = New System.Drawing.Size(402, 208)
        Me.GroupCleanup.TabIndex = 0
        Me.GroupCleanup.TabStop = False
        Me.GroupCleanup.Text = "Đánh dấu check để xoá những thứ không cần thiết :  "
        '
        'CheckClear
        '
        Me.CheckClear.CheckOnClick = True
        Me.CheckClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckClear.HorizontalScrollbar = True
        Me.CheckClear.Items.AddRange(New Object() {"Xóa các shortcut trong Recent Documents.", "Xóa các lệnh đã gõ vào cửa sổ Run.", "Xóa các shortcut file media đã mở trong Windows Media Player.", "Xoá các địa chỉ trang web đã gõ vào thanh Address.", "Xóa các file Interenet tạm.", "Xoá các đường dẫn Wallpaper được ghi nhớ.", "Xóa các đường dẫn trong hộp thoại Open/Save được ghi nhớ.", "Xóa vị trí khóa truy cập lần cuối trong Registry Editor.", "Xóa các file tạm trong th" & _
                    "ư mục Temp."})
        Me.CheckClear.Location = New System.Drawing.Point(3, 18)
        Me.CheckClear.Name = "CheckClear"
        Me.CheckClear.ScrollAlwaysVisible = True
        Me.CheckClear.Size = New System.Drawing.Size(396, 174)
        Me.CheckClear.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckClear, "Chọn và xóa chúng để PC của bạn sạch sẽ hơn.")
        '
        'TabHelp
        '
        Me.TabHelp.Controls.Add(Me.Group_About)
        Me.TabHelp.Controls.Add(Me.Group_Help)
        Me.TabHelp.ImageIndex = 8
        Me.TabHelp.Location = New System.Drawing.Point(4, 61)
        Me.TabHelp.Name = "TabHelp"
        Me.TabHelp.Size = New System.Drawing.Size(402, 383)
        Me.TabHelp.TabIndex = 11
        Me.TabHelp.Text = "Help"
        '
        'Group_About
        '
        Me.Group_About.Controls.Add(Me.lbl_version)
        Me.Group_About.Controls.Add(Me.lbl_copyright)
        Me.Group_About.Controls.Add(Me.lbl_appName)
        Me.Group_About.Dock = System.Windows.Forms.DockStyle.Top
        Me.Group_About.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group_About.ForeColor = System.Drawing.Color.DarkCyan
        Me.Group_About.Location = New System.Drawing.Point(0, 0)
        Me.Group_About.Name = "Group_About"
        Me.Group_About.Size = New System.Drawing.Size(402, 80)
        Me.Group_About.TabIndex = 0
        Me.Group_About.TabStop = False
        Me.Group_About.Text = "Giới thiệu: "
        '
        'lbl_version
        '
        Me.lbl_version.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_version.Location = New System.Drawing.Point(3, 41)
        Me.lbl_version.Name = "lbl_version"
        Me.lbl_version.Size = New System.Drawing.Size(396, 13)
        Me.lbl_version.TabIndex = 1
        Me.lbl_version.Text = "Version 1.0"
        Me.lbl_version.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_copyright
        '
        Me.lbl_copyright.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_copyright.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_copyright.ForeColor = System.Drawing.Color.DarkCyan
        Me.lbl_copyright.Location = New System.Drawing.Point(3, 54)
        Me.lbl_copyright.Name = "lbl_copyright"
        Me.lbl_copyright.Size = New System.Drawing.Size(396, 23)
        Me.lbl_copyright.TabIndex = 0
        Me.lbl_copyright.Text = "Copyright © 2004 by Nguyễn Văn An."
        Me.lbl_copyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_appName
        '
        Me.lbl_appName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_appName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_appName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_appName.Location = New System.Drawing.Point(3, 18)
        Me.lbl_appName.Name = "lbl_appName"
        Me.lbl_appName.Size = New System.Drawing.Size(396, 23)
        Me.lbl_appName.TabIndex = 0
        Me.lbl_appName.Text = "TIỆN ÍCH TÔI ƯU HÓA GIAO DIỆN WINDOWS TWEAKUI-VN"
        Me.lbl_appName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group_Help
        '
        Me.Group_Help.Controls.Add(Me.lbl_help1)
        Me.Group_Help.Controls.Add(Me.lbl_help2)
        Me.Group_Help.Controls.Add(Me.lbl_help3)
        Me.Group_Help.Controls.Add(Me.lbl_help4)
        Me.Group_Help.Controls.Add(Me.lbl_help5)
        Me.Group_Help.Controls.Add(Me.lbl_contact)
        Me.Group_Help.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Group_Help.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group_Help.ForeColor = System.Drawing.Color.SteelBlue
        Me.Group_Help.Location = New System.Drawing.Point(0, 87)
        Me.Group_Help.Name = "Group_Help"
        Me.Group_Help.Size = New System.Drawing.Size(402, 296)
        Me.Group_Help.TabIndex = 1
        Me.Group_Help.TabStop = False
        Me.Group_Help.Text = " Hướng dẫn sử dụng:"
        '
        'lbl_help1
        '
        Me.lbl_help1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_help1.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_help1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_help1.Location = New System.Drawing.Point(8, 24)
        Me.lbl_help1.Name = "lbl_help1"
        Me.lbl_help1.Size = New System.Drawing.Size(384, 24)
        Me.lbl_help1.TabIndex = 1
        Me.lbl_help1.Text = "- Để sử dụng tiện ích này bạn phải có .Net Framework 1.1."
        Me.lbl_help1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_help2
        '
        Me.lbl_help2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_help2.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_help2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_help2.Location = New System.Drawing.Point(8, 56)
        Me.lbl_help2.Name = "lbl_help2"
        Me.lbl_help2.Size = New System.Drawing.Size(384, 32)
        Me.lbl_help2.TabIndex = 1
        Me.lbl_help2.Text = "- Tiện ích chỉ có hiệu lực trên Windows 2000 trở lên. Trong đó, một số chỉ có hiệu" & _
            " lực với Windows XP trở lên."
        Me.lbl_help2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_help3
        '
        Me.lbl_help3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_help3.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_help3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_help3.Location = New System.Drawing.Point(8, 96)
        Me.lbl_help3.Name = "lbl_help3"
        Me.lbl_help3.Size = New System.Drawing.Size(384, 48)
        Me.lbl_help3.TabIndex = 1
        Me.lbl_help3.Text = "- Những thiết lập của bạn trong tiện ích này chỉ có hiệu lực toàn diện nếu bạn là " & _
            "User có quyền Administrator. Nếu không  thì một số chức năng sẽ bị hạn chế."
        Me.lbl_help3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_help4
        '
        Me.lbl_help4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_help4.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_help4.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_help4.Location = New System.Drawing.Point(8, 152)
        Me.lbl_help4.Name = "lbl_help4"
        Me.lbl_help4.Size = New System.Drawing.Size(384, 48)
        Me.lbl_help4.TabIndex = 1
        Me.lbl_help4.Text = "- Một số thiết lập của bạn sẽ có hiệu lực ngay tức thì, một số khác thì cần phải L" & _
            "og off rồi Log on lại mới có hiệu lực. Nếu không bạn nhấn nút ""Update"" để " & _
            " thiết lập của bạn có hiệu lực ngay tức thì."
        Me.lbl_help4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_help5
        '
        Me.lbl_help5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_help5.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_help5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_help5.Location = New System.Drawing.Point(8, 208)
        Me.lbl_help5.Name = "lbl_help5"
        Me.lbl_help5.Size = New System.Drawing.Size(384, 32)
        Me.lbl_help5.TabIndex = 1
        Me.lbl_help5.Text = "- Tất cả các thiết lập này đều liên quan đến Registry. Chi tiết bạn có thể tham kh" & _
            "ảo trong tài liệu hướng dẫn đi kèm. ( Nhấn F1)"
        Me.lbl_help5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_contact
        '
        Me.lbl_contact.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_contact.ForeColor = System.Drawing.Color.DarkCyan
        Me.lbl_contact.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_contact.Location = New System.Drawing.Point(3, 261)
        Me.lbl_contact.Name = "lbl_contact"
        Me.lbl_contact.Size = New System.Drawing.Size(396, 32)
        Me.lbl_contact.TabIndex = 1
        Me.lbl_contact.Text = "Mọi ý kiến đóng góp xin gửi về Nguyễn Văn An.                    Email: gopy" & _
            "@mail.example"
        Me.lbl_contact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabStartUp
        '
        Me.TabStartUp.Controls.Add(Me.BtnDelStartup)
        Me.TabStartUp.Controls.Add(Me.Group_Startup)
        Me.TabStartUp.Controls.Add(Me.BtnNew)
        Me.TabStartUp.Controls.Add(Me.Op_Startup)
        Me.TabStartUp.ImageIndex = 11
        Me.TabStartUp.Location = New System.Drawing.Point(4, 61)
        Me.TabStartUp.Name = "TabStartUp"
        Me.TabStartUp.Size = New System.Drawing.Size(402, 383)
        Me.TabStartUp.TabIndex = 12
        Me.TabStartUp.Text = "Start up"
        '
        'BtnDelStartup
        '
        Me.BtnDelStartup.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnDelStartup.ImageIndex = 10
        Me.BtnDelStartup.ImageList = Me.Img_List
        Me.BtnDelStartup.Location = New System.Drawing.Point(312, 224)
        Me.BtnDelStartup.Name = "BtnDelStartup"
        Me.BtnDelStartup.Size = New System.Drawing.Size(80, 23)
        Me.BtnDelStartup.TabIndex = 1
        Me.BtnDelStartup.Text = "Xóa"
        Me.BtnDelStartup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Group_Startup
        '
        Me.Group_Startup.Controls.Add(Me.CheckStartup)
        Me.Group_Startup.Dock = System.Windows.Forms.DockStyle.Top
        Me.Group_Startup.Location = New System.Drawing.Point(0, 0)
        Me.Group_Startup.Name = "Group_Startup"
        Me.Group_Startup.Size = New System.Drawing.Size(402, 216)
        Me.Group_Startup.TabIndex = 0
        Me.Group_Startup.TabStop = False
        Me.Group_Startup.Text = "Danh sách các ứng dụng khởi động cùng hệ thống:"
        '
        'CheckStartup
        '
        Me.CheckStartup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckStartup.HorizontalScrollbar = True
        Me.CheckStartup.Location = New System.Drawing.Point(3, 18)
        Me.CheckStartup.Name = "CheckStartup"
        Me.CheckStartup.ScrollAlwaysVisible = True
        Me.CheckStartup.Size = New System.Drawing.Size(396, 195)
        Me.CheckStartup.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckStartup, "Thêm, xóa những ứng dụng khởi động cùng hệ thống.")
        '
        'BtnNew
        '
        Me.BtnNew.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnNew.ImageIndex = 12
        Me.BtnNew.ImageList = Me.Img_List
        Me.BtnNew.Location = New System.Drawing.Point(216, 224)
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.Size = New System.Drawing.Size(88, 23)
        Me.BtnNew.TabIndex = 1
        Me.BtnNew.Text = "Thêm mới"
        Me.BtnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Op_Startup
        '
        Me.Op_Startup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Op_Startup.ImageIndex = 11
        Me.Op_Startup.ImageList = Me.Img_List
        Me.Op_Startup.Location = New System.Drawing.Point(8, 256)
        Me.Op_Startup.Name = "Op_Startup"
        Me.Op_Startup.Size = New System.Drawing.Size(272, 24)
        Me.Op_Startup.TabIndex = 0
        Me.Op_Startup.Text = "Khởi động tiện ích này cùng Windows."
        Me.Op_Startup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabDesktop
        '
        Me.TabDesktop.Controls.Add(Me.GroupDesktopB)
        Me.TabDesktop.Controls.Add(Me.GroupDesktopA)
        Me.TabDesktop.ImageIndex = 1
        Me.TabDesktop.Location = New System.Drawing.Point(4, 61)
        Me.TabDesktop.Name = "TabDesktop"
        Me.TabDesktop.Size = New System.Drawing.Size(402, 383)
        Me.TabDesktop.TabIndex = 2
        Me.TabDesktop.Text = "Desktop"
        '
        'GroupDesktopB
        '
        Me.GroupDesktopB.Controls.Add(Me.lblSpeed)
        Me.GroupDesktopB.Controls.Add(Me.MenuSpeed)
        Me.GroupDesktopB.Location = New System.Drawing.Point(0, 208)
        Me.GroupDesktopB.Name = "GroupDesktopB"
        Me.GroupDesktopB.Size = New System.Drawing.Size(400, 64)
        Me.GroupDesktopB.TabIndex = 3
        Me.GroupDesktopB.TabStop = False
        Me.GroupDesktopB.Text = "Điều chỉnh thời gian sổ menu trên Desktop:"
        '
        'lblSpeed
        '
        Me.lblSpeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSpeed.Location = New System.Drawing.Point(3, 42)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(394, 19)
        Me.lblSpeed.TabIndex = 2
        Me.lblSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuSpeed
        '
        Me.MenuSpeed.AutoSize = False
        Me.MenuSpeed.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuSpeed.Location = New System.Drawing.Point(3, 18)
        Me.MenuSpeed.Maximum = 999
        Me.MenuSpeed.Name = "MenuSpeed"
        Me.MenuSpeed.Size = New System.Drawing.Size(394, 24)
        Me.MenuSpeed.TabIndex = 0
        Me.MenuSpeed.TickFrequency = 50
        Me.Tip.SetToolTip(Me.MenuSpeed, "Điều chỉnh tốc độ sổ menu con của Start Menu theo ý bạn.")
        Me.MenuSpeed.Value = 1
        '
        'GroupDesktopA
        '
        Me.GroupDesktopA.Controls.Add(Me.CheckDesktop)
        Me.GroupDesktopA.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupDesktopA.Location = New System.Drawing.Point(0, 0)
        Me.GroupDesktopA.Name = "GroupDesktopA"
        Me.GroupDesktopA.Size = New System.Drawing.Size(402, 200)
        Me.GroupDesktopA.TabIndex = 0
        Me.GroupDesktopA.TabStop = False
        Me.GroupDesktopA.Text = "Những tối ưu cho màn hình Desktop"
        '
        'CheckDesktop
        '
        Me.CheckDesktop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckDesktop.HorizontalScrollbar = True
        Me.CheckDesktop.Items.AddRange(New Object() {"Ẩn biểu tượng My Computer trên Desktop.", "Ẩn biểu tượng My Documents trên Desktop.", "Ẩn biểu tượng My Network Places trên Desktop.", "Ẩn biểu tượng Internet Explorer trên Desktop.", "Ẩn biểu tượng Recycle Bin trên Desktop.", "Hiển thị số phiên bản của Windows trên Desktop.", "Hiển thị My Documents nằm trên My Computer trên Desktop."})
        Me.CheckDesktop.Location = New System.Drawing.Point(3, 18)
        Me.CheckDesktop.Name = "CheckDesktop"
        Me.CheckDesktop.ScrollAlwaysVisible = True
        Me.CheckDesktop.Size = New System.Drawing.Size(396, 179)
        Me.CheckDesktop.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckDesktop, "Thiết lập cho màn hình Desktop.")
        '
        'TabSMXP
        '
        Me.TabSMXP.Controls.Add(Me.GroupSMXP)
        Me.TabSMXP.ImageIndex = 5
        Me.TabSMXP.Location = New System.Drawing.Point(4, 61)
        Me.TabSMXP.Name = "TabSMXP"
        Me.TabSMXP.Size = New System.Drawing.Size(402, 383)
        Me.TabSMXP.TabIndex = 4
        Me.TabSMXP.Text = "Start Menu XP"
        '
        'GroupSMXP
        '
        Me.GroupSMXP.Controls.Add(Me.CheckSMXP)
        Me.GroupSMXP.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupSMXP.Location = New System.Drawing.Point(0, 0)
        Me.GroupSMXP.Name = "GroupSMXP"
        Me.GroupSMXP.Size = New System.Drawing.Size(402, 304)
        Me.GroupSMXP.TabIndex = 0
        Me.GroupSMXP.TabStop = False
        Me.GroupSMXP.Text = "Tối ưu hóa cho Start Menu XP"
        '
        'CheckSMXP
        '
        Me.CheckSMXP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckSMXP.HorizontalScrollbar = True
        Me.CheckSMXP.Items.AddRange(New Object() {"Ẩn menu All Programs.", "Ẩn menu Run.", "Ẩn menu Help.", "Ẩn menu Search.", "Ẩn menu Favorites.", "Ẩn menu My Documents.", "Ẩn menu My Pictures.", "Ẩn menu My Music.", "Ẩn menu Network Connections.", "Ẩn menu My Network Places.", "Ẩn menu Recent Documents.", "Ẩn menu Printers and Faxes.", "Ẩn danh sách các ứng dụng thường xuyên sử dụng.", "Ẩn shortcut các ứng dụng tích hợp trên Start Menu XP.", "Ẩn tên người sử dụng trên Start Menu XP.", "Không hiển thị menu khi click phải trên Start Menu XP."})
        Me.CheckSMXP.Location = New System.Drawing.Point(3, 18)
        Me.CheckSMXP.Name = "CheckSMXP"
        Me.CheckSMXP.ScrollAlwaysVisible = True
        Me.CheckSMXP.Size = New System.Drawing.Size(396, 283)
        Me.CheckSMXP.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckSMXP, "Thiết lập cho Start Menu kiểu mới trong Windows XP trở lên.")
        '
        'TabSMClassic
        '
        Me.TabSMClassic.Controls.Add(Me.GroupSM)
        Me.TabSMClassic.ImageIndex = 13
        Me.TabSMClassic.Location = New System.Drawing.Point(4, 61)
        Me.TabSMClassic.Name = "TabSMClassic"
        Me.TabSMClassic.Size = New System.Drawing.Size(402, 383)
        Me.TabSMClassic.TabIndex = 3
        Me.TabSMClassic.Text = "Start Menu Classic"
        '
        'GroupSM
        '
        Me.GroupSM.Controls.Add(Me.CheckSM)
        Me.GroupSM.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupSM.Location = New System.Drawing.Point(0, 0)
        Me.GroupSM.Name = "GroupSM"
        Me.GroupSM.Size = New System.Drawing.Size(402, 280)
        Me.GroupSM.TabIndex = 0
        Me.GroupSM.TabStop = False
        Me.GroupSM.Text = "Tối ưu hóa cho Start Menu."
        '
        'CheckSM
        '
        Me.CheckSM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckSM.HorizontalScrollbar = True
        Me.CheckSM.Items.AddRange(New Object() {"Ẩn menu Shutdown.", "Ẩn menu Log off.", "Ẩn menu Run.", "Ẩn menu Help.", "Ẩn menu Search.", "Ẩn menu Taskbar and Start Menu trong menu Settings.", "Ẩn menu Control Panel, Printers, Network Connections trong menu Settings.", "Ẩn menu Recent Documents trong menu Documents.", "Ẩn menu My Documents trong menu Documents.", "Ẩn menu My Pictures trong menu Documents.", "Ẩn menu My Music trong menu Documents.", "Ẩn menu Favorites.", "Ẩn menu phụ chứa các shortcut nằm trên menu Programs.", "Không cho phép thay đổi vị trí và kích" & _
                    " thước Taskbar.", "Không cho phép hiện các Toolbar trên Taskbar.", "Không cho phép hiện menu khi click phải trên Taskbar.", "Không cho phép hiện menu khi click phải trên Start Menu."})
        Me.CheckSM.Location = New System.Drawing.Point(3, 18)
        Me.CheckSM.Name = "CheckSM"
        Me.CheckSM.ScrollAlwaysVisible = True
        Me.CheckSM.Size = New System.Drawing.Size(396, 259)
        Me.CheckSM.TabIndex = 0
        Me.Tip.SetToolTip(Me.CheckSM, "Những thiết lập để tối ưu hóa cho Start Menu.")
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.Transparent
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOK.ForeColor = System.Drawing.Color.Black
        Me.BtnOK.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnOK.ImageList = Me.Img_List
        Me.BtnOK.Location = New System.Drawing.Point(136, 8)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(48, 24)
        Me.BtnOK.TabIndex = 0
        Me.BtnOK.Text = "&OK"
        Me.Tip.SetToolTip(Me.BtnOK, "Kết thúc chương trình và lưu các thay đổi nếu có.")
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Transparent
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancel.ForeColor = System.Drawing.Color.Black
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnCancel.ImageList = Me.Img_List
        Me.BtnCancel.Location = New System.Drawing.Point(192, 8)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(48, 24)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "&Cancel"
        Me.Tip.SetToolTip(Me.BtnCancel, "Kết thúc chương trình và bỏ qua các thay đổi.")
        '
        'BtnApply
        '
        Me.BtnApply.BackColor = System.Drawing.Color.Transparent
        Me.BtnApply.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnApply.ForeColor = System.Drawing.Color.Black
        Me.BtnApply.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnApply.ImageList = Me.Img_List
        Me.BtnApply.Location = New System.Drawing.Point(248, 8)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(48, 24)
        Me.BtnApply.TabIndex = 2
        Me.BtnApply.Text = "&Apply"
        Me.Tip.SetToolTip(Me.BtnApply, "Lưu những thay đổi của bạn.")
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnUpdate.ImageList = Me.Img_List
        Me.btnUpdate.Location = New System.Drawing.Point(320, 8)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(80, 24)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "&Update now"
        Me.Tip.SetToolTip(Me.btnUpdate, "Cập nhật những thiết lập của bạn ngay bây giờ.")
        '
        'pnCommand
        '
        Me.pnCommand.Controls.Add(Me.BtnOK)
        Me.pnCommand.Controls.Add(Me.BtnCancel)
        Me.pnCommand.Controls.Add(Me.BtnApply)
        Me.pnCommand.Controls.Add(Me.btnUpdate)
        Me.pnCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCommand.Location = New System.Drawing.Point(0, 448)
        Me.pnCommand.Name = "pnCommand"
        Me.pnCommand.Size = New System.Drawing.Size(410, 47)
        Me.pnCommand.TabIndex = 1
        '
        'm_Form
        '
        Me.AccessibleDescription = "Tiện ích tối ưu hóa giao diện Windows."
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(410, 495)
        Me.Controls.Add(Me.pnCommand)
        Me.Controls.Add(Me.MainTab)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "m_Form"
        Me.mHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TweakUI-VN"
        Me.MainTab.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.GroupGeneral.ResumeLayout(False)
        Me.TabMyComputer.ResumeLayout(False)
        Me.GroupComputer.ResumeLayout(False)
        Me.GroupMycomputer.ResumeLayout(False)
        Me.TabExplorer.ResumeLayout(False)
        Me.GroupExplorerA.ResumeLayout(False)
        Me.TabLogon.ResumeLayout(False)
        Me.GroupLogonB.ResumeLayout(False)
        Me.GroupLogonA.ResumeLayout(False)
        Me.TabControlPanel.ResumeLayout(False)
        Me.GroupComponents.ResumeLayout(False)
        Me.GroupControl.ResumeLayout(False)
        Me.TabInternet.ResumeLayout(False)
        Me.GroupInternetExplorer.ResumeLayout(False)
        Me.GroupInternetOptions.ResumeLayout(False)
        Me.TabCleanup.ResumeLayout(False)
        Me.GroupCleanup.ResumeLayout(False)
        Me.TabHelp.ResumeLayout(False)
        Me.Group_About.ResumeLayout(False)
        Me.Group_Help.ResumeLayout(False)
        Me.TabStartUp.ResumeLayout(False)
        Me.Group_Startup.ResumeLayout(False)
        Me.TabDesktop.ResumeLayout(False)
        Me.GroupDesktopB.ResumeLayout(False)
        CType(Me.MenuSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupDesktopA.ResumeLayout(False)
        Me.TabSMXP.ResumeLayout(False)
        Me.GroupSMXP.ResumeLayout(False)
        Me.TabSMClassic.ResumeLayout(False)
        Me.GroupSM.ResumeLayout(False)
        Me.pnCommand.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
