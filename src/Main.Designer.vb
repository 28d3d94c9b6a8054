<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cntrlTabs = New System.Windows.Forms.TabControl()
        Me.tabMain = New System.Windows.Forms.TabPage()
        Me.lblGSDesc2 = New System.Windows.Forms.Label()
        Me.lblGSDesc = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.grdDirectories = New System.Windows.Forms.DataGridView()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnOutput = New System.Windows.Forms.Button()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.btnInput = New System.Windows.Forms.Button()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.lblInput = New System.Windows.Forms.Label()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.lblOutputDevicesDescription = New System.Windows.Forms.Label()
        Me.chkRemove = New System.Windows.Forms.CheckBox()
        Me.chkStart = New System.Windows.Forms.CheckBox()
        Me.lblFileCheckDescription2 = New System.Windows.Forms.Label()
        Me.lblFileCheckDescription = New System.Windows.Forms.Label()
        Me.txtFileCheck = New System.Windows.Forms.TextBox()
        Me.lblFileCheck = New System.Windows.Forms.Label()
        Me.lblOutputExtDescription = New System.Windows.Forms.Label()
        Me.txtOutputExt = New System.Windows.Forms.TextBox()
        Me.lblOutputExt = New System.Windows.Forms.Label()
        Me.txtResolutionY = New System.Windows.Forms.TextBox()
        Me.lblResolutionY = New System.Windows.Forms.Label()
        Me.txtResolutionX = New System.Windows.Forms.TextBox()
        Me.lblResolutionX = New System.Windows.Forms.Label()
        Me.cmbOutputDevice = New System.Windows.Forms.ComboBox()
        Me.lblOutputDevice = New System.Windows.Forms.Label()
        Me.lblInputExtDescription = New System.Windows.Forms.Label()
        Me.lblInputExt = New System.Windows.Forms.Label()
        Me.txtInputExt = New System.Windows.Forms.TextBox()
        Me.btnSettingsDefault = New System.Windows.Forms.Button()
        Me.lblTimerDescription = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.txtTimer = New System.Windows.Forms.TextBox()
        Me.btnSettingsReset = New System.Windows.Forms.Button()
        Me.btnSettingsSave = New System.Windows.Forms.Button()
        Me.tabOutputDevices = New System.Windows.Forms.TabPage()
        Me.btnDevicesDefault = New System.Windows.Forms.Button()
        Me.grdDevices = New System.Windows.Forms.DataGridView()
        Me.tabHistory = New System.Windows.Forms.TabPage()
        Me.grdHistory = New System.Windows.Forms.DataGridView()
        Me.statMain = New System.Windows.Forms.StatusStrip()
        Me.statlblProgress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.fldrInput = New System.Windows.Forms.FolderBrowserDialog()
        Me.tmrConversion = New System.Windows.Forms.Timer(Me.components)
        Me.fldrOutput = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnTimer = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnWebSite = New System.Windows.Forms.Button()
        Me.bsOutputDevices = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnDeleteHistory = New System.Windows.Forms.Button()
        Me.cntrlTabs.SuspendLayout()
        Me.tabMain.SuspendLayout()
        CType(Me.grdDirectories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSettings.SuspendLayout()
        Me.tabOutputDevices.SuspendLayout()
        CType(Me.grdDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHistory.SuspendLayout()
        CType(Me.grdHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statMain.SuspendLayout()
        CType(Me.bsOutputDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cntrlTabs
        '
        Me.cntrlTabs.Controls.Add(Me.tabMain)
        Me.cntrlTabs.Controls.Add(Me.tabSettings)
        Me.cntrlTabs.Controls.Add(Me.tabOutputDevices)
        Me.cntrlTabs.Controls.Add(Me.tabHistory)
        Me.cntrlTabs.Location = New System.Drawing.Point(12, 12)
        Me.cntrlTabs.Name = "cntrlTabs"
        Me.cntrlTabs.SelectedIndex = 0
        Me.cntrlTabs.Size = New System.Drawing.Size(638, 397)
        Me.cntrlTabs.TabIndex = 0
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.lblGSDesc2)
        Me.tabMain.Controls.Add(Me.lblGSDesc)
        Me.tabMain.Controls.Add(Me.btnDelete)
        Me.tabMain.Controls.Add(Me.grdDirectories)
        Me.tabMain.Controls.Add(Me.btnReset)
        Me.tabMain.Controls.Add(Me.btnSave)
        Me.tabMain.Controls.Add(Me.btnOutput)
        Me.tabMain.Controls.Add(Me.txtOutput)
        Me.tabMain.Controls.Add(Me.lblOutput)
        Me.tabMain.Controls.Add(Me.btnInput)
        Me.tabMain.Controls.Add(Me.txtInput)
        Me.tabMain.Controls.Add(Me.lblInput)
        Me.tabMain.Location = New System.Drawing.Point(4, 22)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMain.Size = New System.Drawing.Size(630, 371)
        Me.tabMain.TabIndex = 0
        Me.tabMain.Text = "Main"
        Me.tabMain.UseVisualStyleBackColor = True
        '
        'lblGSDesc2
        '
        Me.lblGSDesc2.AutoSize = True
        Me.lblGSDesc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGSDesc2.ForeColor = System.Drawing.Color.Crimson
        Me.lblGSDesc2.Location = New System.Drawing.Point(10, 352)
        Me.lblGSDesc2.Name = "lblGSDesc2"
        Me.lblGSDesc2.Size = New System.Drawing.Size(571, 13)
        Me.lblGSDesc2.TabIndex = 10
        Me.lblGSDesc2.Text = "download on the web.  Folder containing Ghostscript's gsdll32.dll must be within t" & _
    "he Windows path."
        '
        'lblGSDesc
        '
        Me.lblGSDesc.AutoSize = True
        Me.lblGSDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGSDesc.ForeColor = System.Drawing.Color.Crimson
        Me.lblGSDesc.Location = New System.Drawing.Point(7, 332)
        Me.lblGSDesc.Name = "lblGSDesc"
        Me.lblGSDesc.Size = New System.Drawing.Size(609, 13)
        Me.lblGSDesc.TabIndex = 9
        Me.lblGSDesc.Text = "This program was created utilizing Ghostscript 9.05.  Ghostscript must be install" & _
    "ed separately and is a free"
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(291, 68)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Visible = False
        '
        'grdDirectories
        '
        Me.grdDirectories.AllowUserToAddRows = False
        Me.grdDirectories.AllowUserToDeleteRows = False
        Me.grdDirectories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDirectories.Location = New System.Drawing.Point(50, 98)
        Me.grdDirectories.Name = "grdDirectories"
        Me.grdDirectories.ReadOnly = True
        Me.grdDirectories.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDirectories.ShowEditingIcon = False
        Me.grdDirectories.Size = New System.Drawing.Size(505, 228)
        Me.grdDirectories.TabIndex = 8
        '
        'btnReset
        '
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(150, 68)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 6
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(50, 69)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnOutput
        '
        Me.btnOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutput.Location = New System.Drawing.Point(531, 38)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(24, 23)
        Me.btnOutput.TabIndex = 4
        Me.btnOutput.Text = "..."
        Me.btnOutput.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(150, 40)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(375, 20)
        Me.txtOutput.TabIndex = 3
        '
        'lblOutput
        '
        Me.lblOutput.AutoSize = True
        Me.lblOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput.Location = New System.Drawing.Point(47, 48)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(84, 13)
        Me.lblOutput.TabIndex = 3
        Me.lblOutput.Text = "Output Folder"
        '
        'btnInput
        '
        Me.btnInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInput.Location = New System.Drawing.Point(531, 5)
        Me.btnInput.Name = "btnInput"
        Me.btnInput.Size = New System.Drawing.Size(24, 23)
        Me.btnInput.TabIndex = 2
        Me.btnInput.Text = "..."
        Me.btnInput.UseVisualStyleBackColor = True
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(150, 8)
        Me.txtInput.MaxLength = 250
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(375, 20)
        Me.txtInput.TabIndex = 1
        '
        'lblInput
        '
        Me.lblInput.AutoSize = True
        Me.lblInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput.Location = New System.Drawing.Point(47, 15)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.Size = New System.Drawing.Size(75, 13)
        Me.lblInput.TabIndex = 0
        Me.lblInput.Text = "Input Folder"
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.lblOutputDevicesDescription)
        Me.tabSettings.Controls.Add(Me.chkRemove)
        Me.tabSettings.Controls.Add(Me.chkStart)
        Me.tabSettings.Controls.Add(Me.lblFileCheckDescription2)
        Me.tabSettings.Controls.Add(Me.lblFileCheckDescription)
        Me.tabSettings.Controls.Add(Me.txtFileCheck)
        Me.tabSettings.Controls.Add(Me.lblFileCheck)
        Me.tabSettings.Controls.Add(Me.lblOutputExtDescription)
        Me.tabSettings.Controls.Add(Me.txtOutputExt)
        Me.tabSettings.Controls.Add(Me.lblOutputExt)
        Me.tabSettings.Controls.Add(Me.txtResolutionY)
        Me.tabSettings.Controls.Add(Me.lblResolutionY)
        Me.tabSettings.Controls.Add(Me.txtResolutionX)
        Me.tabSettings.Controls.Add(Me.lblResolutionX)
        Me.tabSettings.Controls.Add(Me.cmbOutputDevice)
        Me.tabSettings.Controls.Add(Me.lblOutputDevice)
        Me.tabSettings.Controls.Add(Me.lblInputExtDescription)
        Me.tabSettings.Controls.Add(Me.lblInputExt)
        Me.tabSettings.Controls.Add(Me.txtInputExt)
        Me.tabSettings.Controls.Add(Me.btnSettingsDefault)
        Me.tabSettings.Controls.Add(Me.lblTimerDescription)
        Me.tabSettings.Controls.Add(Me.lblTimer)
        Me.tabSettings.Controls.Add(Me.txtTimer)
        Me.tabSettings.Controls.Add(Me.btnSettingsReset)
        Me.tabSettings.Controls.Add(Me.btnSettingsSave)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(630, 371)
        Me.tabSettings.TabIndex = 1
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'lblOutputDevicesDescription
        '
        Me.lblOutputDevicesDescription.AutoSize = True
        Me.lblOutputDevicesDescription.Location = New System.Drawing.Point(341, 191)
        Me.lblOutputDevicesDescription.Name = "lblOutputDevicesDescription"
        Me.lblOutputDevicesDescription.Size = New System.Drawing.Size(250, 13)
        Me.lblOutputDevicesDescription.TabIndex = 23
        Me.lblOutputDevicesDescription.Text = "Output devices can be modified via out devices tab"
        '
        'chkRemove
        '
        Me.chkRemove.AutoSize = True
        Me.chkRemove.Checked = True
        Me.chkRemove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemove.Location = New System.Drawing.Point(145, 117)
        Me.chkRemove.Name = "chkRemove"
        Me.chkRemove.Size = New System.Drawing.Size(230, 17)
        Me.chkRemove.TabIndex = 4
        Me.chkRemove.Text = "Remove Input Files once Processed"
        Me.chkRemove.UseVisualStyleBackColor = True
        '
        'chkStart
        '
        Me.chkStart.AutoSize = True
        Me.chkStart.Checked = True
        Me.chkStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStart.Location = New System.Drawing.Point(145, 50)
        Me.chkStart.Name = "chkStart"
        Me.chkStart.Size = New System.Drawing.Size(153, 17)
        Me.chkStart.TabIndex = 2
        Me.chkStart.Text = "Start Timer On Startup"
        Me.chkStart.UseVisualStyleBackColor = True
        '
        'lblFileCheckDescription2
        '
        Me.lblFileCheckDescription2.AutoSize = True
        Me.lblFileCheckDescription2.Location = New System.Drawing.Point(333, 312)
        Me.lblFileCheckDescription2.Name = "lblFileCheckDescription2"
        Me.lblFileCheckDescription2.Size = New System.Drawing.Size(297, 13)
        Me.lblFileCheckDescription2.TabIndex = 22
        Me.lblFileCheckDescription2.Text = "File cannot be modified within last number of seconds entered"
        '
        'lblFileCheckDescription
        '
        Me.lblFileCheckDescription.AutoSize = True
        Me.lblFileCheckDescription.Location = New System.Drawing.Point(333, 297)
        Me.lblFileCheckDescription.Name = "lblFileCheckDescription"
        Me.lblFileCheckDescription.Size = New System.Drawing.Size(222, 13)
        Me.lblFileCheckDescription.TabIndex = 21
        Me.lblFileCheckDescription.Text = "in Seconds to ensure file is not being modified"
        '
        'txtFileCheck
        '
        Me.txtFileCheck.Location = New System.Drawing.Point(145, 290)
        Me.txtFileCheck.MaxLength = 4
        Me.txtFileCheck.Name = "txtFileCheck"
        Me.txtFileCheck.Size = New System.Drawing.Size(75, 20)
        Me.txtFileCheck.TabIndex = 9
        '
        'lblFileCheck
        '
        Me.lblFileCheck.AutoSize = True
        Me.lblFileCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileCheck.Location = New System.Drawing.Point(7, 297)
        Me.lblFileCheck.Name = "lblFileCheck"
        Me.lblFileCheck.Size = New System.Drawing.Size(73, 13)
        Me.lblFileCheck.TabIndex = 19
        Me.lblFileCheck.Text = "File Checks"
        '
        'lblOutputExtDescription
        '
        Me.lblOutputExtDescription.AutoSize = True
        Me.lblOutputExtDescription.Location = New System.Drawing.Point(338, 156)
        Me.lblOutputExtDescription.Name = "lblOutputExtDescription"
        Me.lblOutputExtDescription.Size = New System.Drawing.Size(160, 13)
        Me.lblOutputExtDescription.TabIndex = 18
        Me.lblOutputExtDescription.Text = "File extension of the Output Files"
        '
        'txtOutputExt
        '
        Me.txtOutputExt.Location = New System.Drawing.Point(145, 149)
        Me.txtOutputExt.MaxLength = 20
        Me.txtOutputExt.Name = "txtOutputExt"
        Me.txtOutputExt.Size = New System.Drawing.Size(100, 20)
        Me.txtOutputExt.TabIndex = 5
        '
        'lblOutputExt
        '
        Me.lblOutputExt.AutoSize = True
        Me.lblOutputExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputExt.Location = New System.Drawing.Point(6, 156)
        Me.lblOutputExt.Name = "lblOutputExt"
        Me.lblOutputExt.Size = New System.Drawing.Size(124, 13)
        Me.lblOutputExt.TabIndex = 16
        Me.lblOutputExt.Text = "Ouput File Extension"
        '
        'txtResolutionY
        '
        Me.txtResolutionY.Location = New System.Drawing.Point(145, 255)
        Me.txtResolutionY.MaxLength = 4
        Me.txtResolutionY.Name = "txtResolutionY"
        Me.txtResolutionY.Size = New System.Drawing.Size(75, 20)
        Me.txtResolutionY.TabIndex = 8
        '
        'lblResolutionY
        '
        Me.lblResolutionY.AutoSize = True
        Me.lblResolutionY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResolutionY.Location = New System.Drawing.Point(4, 262)
        Me.lblResolutionY.Name = "lblResolutionY"
        Me.lblResolutionY.Size = New System.Drawing.Size(79, 13)
        Me.lblResolutionY.TabIndex = 14
        Me.lblResolutionY.Text = "Resolution Y"
        '
        'txtResolutionX
        '
        Me.txtResolutionX.Location = New System.Drawing.Point(145, 220)
        Me.txtResolutionX.MaxLength = 4
        Me.txtResolutionX.Name = "txtResolutionX"
        Me.txtResolutionX.Size = New System.Drawing.Size(75, 20)
        Me.txtResolutionX.TabIndex = 7
        '
        'lblResolutionX
        '
        Me.lblResolutionX.AutoSize = True
        Me.lblResolutionX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResolutionX.Location = New System.Drawing.Point(4, 227)
        Me.lblResolutionX.Name = "lblResolutionX"
        Me.lblResolutionX.Size = New System.Drawing.Size(79, 13)
        Me.lblResolutionX.TabIndex = 12
        Me.lblResolutionX.Text = "Resolution X"
        '
        'cmbOutputDevice
        '
        Me.cmbOutputDevice.AllowDrop = True
        Me.cmbOutputDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputDevice.FormattingEnabled = True
        Me.cmbOutputDevice.Location = New System.Drawing.Point(145, 184)
        Me.cmbOutputDevice.Name = "cmbOutputDevice"
        Me.cmbOutputDevice.Size = New System.Drawing.Size(121, 21)
        Me.cmbOutputDevice.Sorted = True
        Me.cmbOutputDevice.TabIndex = 6
        '
        'lblOutputDevice
        '
        Me.lblOutputDevice.AutoSize = True
        Me.lblOutputDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputDevice.Location = New System.Drawing.Point(6, 192)
        Me.lblOutputDevice.Name = "lblOutputDevice"
        Me.lblOutputDevice.Size = New System.Drawing.Size(95, 13)
        Me.lblOutputDevice.TabIndex = 9
        Me.lblOutputDevice.Text = "Output Devices"
        '
        'lblInputExtDescription
        '
        Me.lblInputExtDescription.AutoSize = True
        Me.lblInputExtDescription.Location = New System.Drawing.Point(338, 89)
        Me.lblInputExtDescription.Name = "lblInputExtDescription"
        Me.lblInputExtDescription.Size = New System.Drawing.Size(152, 13)
        Me.lblInputExtDescription.TabIndex = 8
        Me.lblInputExtDescription.Text = "File extension of the Input Files"
        '
        'lblInputExt
        '
        Me.lblInputExt.AutoSize = True
        Me.lblInputExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputExt.Location = New System.Drawing.Point(4, 89)
        Me.lblInputExt.Name = "lblInputExt"
        Me.lblInputExt.Size = New System.Drawing.Size(119, 13)
        Me.lblInputExt.TabIndex = 7
        Me.lblInputExt.Text = "Input File Extension"
        '
        'txtInputExt
        '
        Me.txtInputExt.Location = New System.Drawing.Point(145, 82)
        Me.txtInputExt.MaxLength = 20
        Me.txtInputExt.Name = "txtInputExt"
        Me.txtInputExt.Size = New System.Drawing.Size(100, 20)
        Me.txtInputExt.TabIndex = 3
        '
        'btnSettingsDefault
        '
        Me.btnSettingsDefault.Location = New System.Drawing.Point(341, 333)
        Me.btnSettingsDefault.Name = "btnSettingsDefault"
        Me.btnSettingsDefault.Size = New System.Drawing.Size(75, 23)
        Me.btnSettingsDefault.TabIndex = 12
        Me.btnSettingsDefault.Text = "Default"
        Me.btnSettingsDefault.UseVisualStyleBackColor = True
        '
        'lblTimerDescription
        '
        Me.lblTimerDescription.AutoSize = True
        Me.lblTimerDescription.Location = New System.Drawing.Point(338, 22)
        Me.lblTimerDescription.Name = "lblTimerDescription"
        Me.lblTimerDescription.Size = New System.Drawing.Size(55, 13)
        Me.lblTimerDescription.TabIndex = 4
        Me.lblTimerDescription.Text = "in Minutes"
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimer.Location = New System.Drawing.Point(4, 22)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(38, 13)
        Me.lblTimer.TabIndex = 3
        Me.lblTimer.Text = "Timer"
        '
        'txtTimer
        '
        Me.txtTimer.Location = New System.Drawing.Point(145, 15)
        Me.txtTimer.MaxLength = 4
        Me.txtTimer.Name = "txtTimer"
        Me.txtTimer.Size = New System.Drawing.Size(75, 20)
        Me.txtTimer.TabIndex = 1
        '
        'btnSettingsReset
        '
        Me.btnSettingsReset.Location = New System.Drawing.Point(145, 325)
        Me.btnSettingsReset.Name = "btnSettingsReset"
        Me.btnSettingsReset.Size = New System.Drawing.Size(75, 23)
        Me.btnSettingsReset.TabIndex = 11
        Me.btnSettingsReset.Text = "Reset"
        Me.btnSettingsReset.UseVisualStyleBackColor = True
        '
        'btnSettingsSave
        '
        Me.btnSettingsSave.Location = New System.Drawing.Point(7, 333)
        Me.btnSettingsSave.Name = "btnSettingsSave"
        Me.btnSettingsSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSettingsSave.TabIndex = 10
        Me.btnSettingsSave.Text = "Save"
        Me.btnSettingsSave.UseVisualStyleBackColor = True
        '
        'tabOutputDevices
        '
        Me.tabOutputDevices.Controls.Add(Me.btnDevicesDefault)
        Me.tabOutputDevices.Controls.Add(Me.grdDevices)
        Me.tabOutputDevices.Location = New System.Drawing.Point(4, 22)
        Me.tabOutputDevices.Name = "tabOutputDevices"
        Me.tabOutputDevices.Size = New System.Drawing.Size(630, 371)
        Me.tabOutputDevices.TabIndex = 3
        Me.tabOutputDevices.Text = "Output Devices"
        Me.tabOutputDevices.UseVisualStyleBackColor = True
        '
        'btnDevicesDefault
        '
        Me.btnDevicesDefault.Location = New System.Drawing.Point(552, 330)
        Me.btnDevicesDefault.Name = "btnDevicesDefault"
        Me.btnDevicesDefault.Size = New System.Drawing.Size(75, 23)
        Me.btnDevicesDefault.TabIndex = 13
        Me.btnDevicesDefault.Text = "Default"
        Me.btnDevicesDefault.UseVisualStyleBackColor = True
        '
        'grdDevices
        '
        Me.grdDevices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDevices.Location = New System.Drawing.Point(140, 44)
        Me.grdDevices.Name = "grdDevices"
        Me.grdDevices.Size = New System.Drawing.Size(355, 309)
        Me.grdDevices.TabIndex = 0
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.btnDeleteHistory)
        Me.tabHistory.Controls.Add(Me.grdHistory)
        Me.tabHistory.Location = New System.Drawing.Point(4, 22)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(630, 371)
        Me.tabHistory.TabIndex = 2
        Me.tabHistory.Text = "History"
        Me.tabHistory.UseVisualStyleBackColor = True
        '
        'grdHistory
        '
        Me.grdHistory.AllowUserToAddRows = False
        Me.grdHistory.AllowUserToDeleteRows = False
        Me.grdHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHistory.Location = New System.Drawing.Point(19, 8)
        Me.grdHistory.Name = "grdHistory"
        Me.grdHistory.ReadOnly = True
        Me.grdHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdHistory.Size = New System.Drawing.Size(585, 321)
        Me.grdHistory.TabIndex = 0
        '
        'statMain
        '
        Me.statMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statlblProgress})
        Me.statMain.Location = New System.Drawing.Point(0, 438)
        Me.statMain.Name = "statMain"
        Me.statMain.Size = New System.Drawing.Size(673, 22)
        Me.statMain.TabIndex = 1
        Me.statMain.Text = "StatusStrip1"
        '
        'statlblProgress
        '
        Me.statlblProgress.Name = "statlblProgress"
        Me.statlblProgress.Size = New System.Drawing.Size(52, 17)
        Me.statlblProgress.Text = "Progress"
        '
        'tmrConversion
        '
        Me.tmrConversion.Interval = 1000
        '
        'btnTimer
        '
        Me.btnTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimer.Location = New System.Drawing.Point(12, 413)
        Me.btnTimer.Name = "btnTimer"
        Me.btnTimer.Size = New System.Drawing.Size(134, 19)
        Me.btnTimer.TabIndex = 90
        Me.btnTimer.Text = "Start Timer"
        Me.btnTimer.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(512, 413)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(134, 19)
        Me.btnExit.TabIndex = 92
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnWebSite
        '
        Me.btnWebSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWebSite.Location = New System.Drawing.Point(262, 413)
        Me.btnWebSite.Name = "btnWebSite"
        Me.btnWebSite.Size = New System.Drawing.Size(134, 19)
        Me.btnWebSite.TabIndex = 91
        Me.btnWebSite.Text = "www.obvodor.biz"
        Me.btnWebSite.UseVisualStyleBackColor = True
        '
        'btnDeleteHistory
        '
        Me.btnDeleteHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteHistory.Location = New System.Drawing.Point(496, 336)
        Me.btnDeleteHistory.Name = "btnDeleteHistory"
        Me.btnDeleteHistory.Size = New System.Drawing.Size(134, 23)
        Me.btnDeleteHistory.TabIndex = 1
        Me.btnDeleteHistory.Text = "Delete History"
        Me.btnDeleteHistory.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 460)
        Me.Controls.Add(Me.btnWebSite)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnTimer)
        Me.Controls.Add(Me.statMain)
        Me.Controls.Add(Me.cntrlTabs)
        Me.Name = "Main"
        Me.Text = "Image Conversion by RD Concepts"
        Me.cntrlTabs.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabMain.PerformLayout()
        CType(Me.grdDirectories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.tabOutputDevices.ResumeLayout(False)
        CType(Me.grdDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHistory.ResumeLayout(False)
        CType(Me.grdHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statMain.ResumeLayout(False)
        Me.statMain.PerformLayout()
        CType(Me.bsOutputDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cntrlTabs As System.Windows.Forms.TabControl
    Friend WithEvents tabMain As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents cmbOutputDevice As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutputDevice As System.Windows.Forms.Label
    Friend WithEvents lblInputExtDescription As System.Windows.Forms.Label
    Friend WithEvents lblInputExt As System.Windows.Forms.Label
    Friend WithEvents txtInputExt As System.Windows.Forms.TextBox
    Friend WithEvents btnSettingsDefault As System.Windows.Forms.Button
    Friend WithEvents lblTimerDescription As System.Windows.Forms.Label
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents txtTimer As System.Windows.Forms.TextBox
    Friend WithEvents btnSettingsReset As System.Windows.Forms.Button
    Friend WithEvents btnSettingsSave As System.Windows.Forms.Button
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents statMain As System.Windows.Forms.StatusStrip
    Friend WithEvents txtResolutionY As System.Windows.Forms.TextBox
    Friend WithEvents lblResolutionY As System.Windows.Forms.Label
    Friend WithEvents txtResolutionX As System.Windows.Forms.TextBox
    Friend WithEvents lblResolutionX As System.Windows.Forms.Label
    Friend WithEvents grdHistory As System.Windows.Forms.DataGridView
    Friend WithEvents grdDirectories As System.Windows.Forms.DataGridView
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnOutput As System.Windows.Forms.Button
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents btnInput As System.Windows.Forms.Button
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lblInput As System.Windows.Forms.Label
    Friend WithEvents lblOutputExtDescription As System.Windows.Forms.Label
    Friend WithEvents txtOutputExt As System.Windows.Forms.TextBox
    Friend WithEvents lblOutputExt As System.Windows.Forms.Label
    Friend WithEvents fldrInput As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tmrConversion As System.Windows.Forms.Timer
    Friend WithEvents fldrOutput As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblFileCheckDescription2 As System.Windows.Forms.Label
    Friend WithEvents lblFileCheckDescription As System.Windows.Forms.Label
    Friend WithEvents txtFileCheck As System.Windows.Forms.TextBox
    Friend WithEvents lblFileCheck As System.Windows.Forms.Label
    Friend WithEvents chkStart As System.Windows.Forms.CheckBox
    Friend WithEvents btnTimer As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents chkRemove As System.Windows.Forms.CheckBox
    Friend WithEvents btnWebSite As System.Windows.Forms.Button
    Friend WithEvents lblOutputDevicesDescription As System.Windows.Forms.Label
    Friend WithEvents tabOutputDevices As System.Windows.Forms.TabPage
    Friend WithEvents grdDevices As System.Windows.Forms.DataGridView
    Friend WithEvents statlblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents bsOutputDevices As System.Windows.Forms.BindingSource
    Friend WithEvents lblGSDesc2 As System.Windows.Forms.Label
    Friend WithEvents lblGSDesc As System.Windows.Forms.Label
    Friend WithEvents btnDevicesDefault As System.Windows.Forms.Button
    Friend WithEvents btnDeleteHistory As System.Windows.Forms.Button

End Class
