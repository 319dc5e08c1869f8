Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAbout1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiTab1 As Janus.Windows.UI.Tab.UITab
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiTabPage3 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents cmdFeedback1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox8 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox9 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents UiButtonWelcomeStart As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiTabPage5 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdContact1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UiButtonStart As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox12 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdVisitWebsite1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblAllFiles_AllBytesTransferred As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox13 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents UiProgressBarAllFiles As Janus.Windows.EditControls.UIProgressBar
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdHelp1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdHelp As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdContact As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdFeedback As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdVisitWebsite As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCheckVersion As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAbout As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommandManager1 As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents UiProgressBarCurrentFile As Janus.Windows.EditControls.UIProgressBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentFile_ProgressDisplay As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAllFiles_ProgressDisplay As System.Windows.Forms.Label
    Friend WithEvents lblCurrentFile_FullName As System.Windows.Forms.Label
    Friend WithEvents UiButtonCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblTransferSpeed As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents EditBoxDestinationFolder As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents EditBoxUserName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents EditBoxPassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Http1 As nsoftware.IPWorks.Http
    Friend WithEvents LinkLabelPasswordRecovery As System.Windows.Forms.LinkLabel
    Friend WithEvents UiButtonBack As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButtonHelp As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButtonHelp2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButtonHelp3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButtonStartAgain As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiCheckBoxRememberLoginDetails As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiContextMenu1 As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents UiCheckBoxZip As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents HttpMYSQL As nsoftware.IPWorks.Http
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbllocationwebsite As System.Windows.Forms.Label
    Friend WithEvents lbllocationdatabase As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.UiCommandManager1 = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.cmdAbout = New Janus.Windows.UI.CommandBars.UICommand("cmdAbout")
        Me.cmdCheckVersion = New Janus.Windows.UI.CommandBars.UICommand("cmdCheckVersion")
        Me.cmdVisitWebsite = New Janus.Windows.UI.CommandBars.UICommand("cmdVisitWebsite")
        Me.cmdFeedback = New Janus.Windows.UI.CommandBars.UICommand("cmdFeedback")
        Me.cmdContact = New Janus.Windows.UI.CommandBars.UICommand("cmdContact")
        Me.cmdHelp = New Janus.Windows.UI.CommandBars.UICommand("cmdHelp")
        Me.UiContextMenu1 = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.cmdHelp1 = New Janus.Windows.UI.CommandBars.UICommand("cmdHelp")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdVisitWebsite1 = New Janus.Windows.UI.CommandBars.UICommand("cmdVisitWebsite")
        Me.cmdContact1 = New Janus.Windows.UI.CommandBars.UICommand("cmdContact")
        Me.cmdFeedback1 = New Janus.Windows.UI.CommandBars.UICommand("cmdFeedback")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdAbout1 = New Janus.Windows.UI.CommandBars.UICommand("cmdAbout")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage
        Me.LinkLabelPasswordRecovery = New System.Windows.Forms.LinkLabel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.UiCheckBoxRememberLoginDetails = New Janus.Windows.EditControls.UICheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.EditBoxPassword = New Janus.Windows.GridEX.EditControls.EditBox
        Me.EditBoxUserName = New Janus.Windows.GridEX.EditControls.EditBox
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox9 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.UiButtonWelcomeStart = New Janus.Windows.EditControls.UIButton
        Me.UiButtonHelp = New Janus.Windows.EditControls.UIButton
        Me.UiTabPage5 = New Janus.Windows.UI.Tab.UITabPage
        Me.lbllocationdatabase = New System.Windows.Forms.Label
        Me.lbllocationwebsite = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.UiButtonHelp2 = New Janus.Windows.EditControls.UIButton
        Me.EditBoxDestinationFolder = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.UiButtonBack = New Janus.Windows.EditControls.UIButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.UiCheckBoxZip = New Janus.Windows.EditControls.UICheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.UiButtonStart = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox12 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage
        Me.UiButtonCancel = New Janus.Windows.EditControls.UIButton
        Me.UiButtonHelp3 = New Janus.Windows.EditControls.UIButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblAllFiles_AllBytesTransferred = New System.Windows.Forms.Label
        Me.UiGroupBox13 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.UiProgressBarAllFiles = New Janus.Windows.EditControls.UIProgressBar
        Me.UiProgressBarCurrentFile = New Janus.Windows.EditControls.UIProgressBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCurrentFile_ProgressDisplay = New System.Windows.Forms.Label
        Me.lblAllFiles_ProgressDisplay = New System.Windows.Forms.Label
        Me.lblCurrentFile_FullName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTransferSpeed = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.UiButtonStartAgain = New Janus.Windows.EditControls.UIButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Http1 = New nsoftware.IPWorks.Http(Me.components)
        Me.HttpMYSQL = New nsoftware.IPWorks.Http(Me.components)
        CType(Me.UiCommandManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiContextMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.UiTabPage3.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox9.SuspendLayout()
        Me.UiTabPage5.SuspendLayout()
        CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.UiGroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiCommandManager1
        '
        Me.UiCommandManager1.BottomRebar = Me.BottomRebar1
        Me.UiCommandManager1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdAbout, Me.cmdCheckVersion, Me.cmdVisitWebsite, Me.cmdFeedback, Me.cmdContact, Me.cmdHelp})
        Me.UiCommandManager1.ContainerControl = Me
        Me.UiCommandManager1.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.UiContextMenu1})
        Me.UiCommandManager1.Id = New System.Guid("946a122b-bce7-42b5-b081-94abc5673d2d")
        Me.UiCommandManager1.LeftRebar = Me.LeftRebar1
        Me.UiCommandManager1.RightRebar = Me.RightRebar1
        Me.UiCommandManager1.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.UiCommandManager1
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.TabIndex = 0
        '
        'cmdAbout
        '
        Me.cmdAbout.Key = "cmdAbout"
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Text = "&About Brightline TalviRa Live Back-up"
        '
        'cmdCheckVersion
        '
        Me.cmdCheckVersion.Icon = CType(resources.GetObject("cmdCheckVersion.Icon"), System.Drawing.Icon)
        Me.cmdCheckVersion.Key = "cmdCheckVersion"
        Me.cmdCheckVersion.Name = "cmdCheckVersion"
        Me.cmdCheckVersion.Text = "Check for &updates"
        '
        'cmdVisitWebsite
        '
        Me.cmdVisitWebsite.Icon = CType(resources.GetObject("cmdVisitWebsite.Icon"), System.Drawing.Icon)
        Me.cmdVisitWebsite.Key = "cmdVisitWebsite"
        Me.cmdVisitWebsite.Name = "cmdVisitWebsite"
        Me.cmdVisitWebsite.Text = "&Visit the Brightline TalviRa Live website"
        '
        'cmdFeedback
        '
        Me.cmdFeedback.Icon = CType(resources.GetObject("cmdFeedback.Icon"), System.Drawing.Icon)
        Me.cmdFeedback.Key = "cmdFeedback"
        Me.cmdFeedback.Name = "cmdFeedback"
        Me.cmdFeedback.Text = "&Feedback"
        '
        'cmdContact
        '
        Me.cmdContact.Icon = CType(resources.GetObject("cmdContact.Icon"), System.Drawing.Icon)
        Me.cmdContact.Key = "cmdContact"
        Me.cmdContact.Name = "cmdContact"
        Me.cmdContact.Text = "&Contact us"
        '
        'cmdHelp
        '
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.Key = "cmdHelp"
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.cmdHelp.Text = "Brightline TalviRa Live Website Back-up &Help"
        '
        'UiContextMenu1
        '
        Me.UiContextMenu1.CommandManager = Me.UiCommandManager1
        Me.UiContextMenu1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdHelp1, Me.Separator1, Me.cmdVisitWebsite1, Me.cmdContact1, Me.cmdFeedback1, Me.Separator3, Me.cmdAbout1})
        Me.UiContextMenu1.Key = "ContextMenu1"
        Me.UiContextMenu1.UseThemes = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiContextMenu1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmdHelp1
        '
        Me.cmdHelp1.Key = "cmdHelp"
        Me.cmdHelp1.Name = "cmdHelp1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'cmdVisitWebsite1
        '
        Me.cmdVisitWebsite1.Key = "cmdVisitWebsite"
        Me.cmdVisitWebsite1.Name = "cmdVisitWebsite1"
        '
        'cmdContact1
        '
        Me.cmdContact1.Key = "cmdContact"
        Me.cmdContact1.Name = "cmdContact1"
        '
        'cmdFeedback1
        '
        Me.cmdFeedback1.Key = "cmdFeedback"
        Me.cmdFeedback1.Name = "cmdFeedback1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdAbout1
        '
        Me.cmdAbout1.Key = "cmdAbout"
        Me.cmdAbout1.Name = "cmdAbout1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.UiCommandManager1
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.TabIndex = 0
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.UiCommandManager1
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.TabIndex = 0
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.UiCommandManager1
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(488, 0)
        Me.TopRebar1.TabIndex = 0
        '
        'UiTab1
        '
        Me.UiTab1.Controls.Add(Me.UiTabPage3)
        Me.UiTab1.Controls.Add(Me.UiTabPage5)
        Me.UiTab1.Controls.Add(Me.UiTabPage2)
        Me.UiTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiTab1.Location = New System.Drawing.Point(0, 105)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.PageBorder = Janus.Windows.UI.Tab.PageBorder.None
        Me.UiTab1.Size = New System.Drawing.Size(488, 373)
        Me.UiTab1.TabIndex = 0
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage3, Me.UiTabPage5, Me.UiTabPage2})
        Me.UiTab1.TabStop = False
        Me.UiTab1.TabStripOffset = 4
        Me.UiTab1.UseThemes = False
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.LinkLabelPasswordRecovery)
        Me.UiTabPage3.Controls.Add(Me.Label11)
        Me.UiTabPage3.Controls.Add(Me.Label9)
        Me.UiTabPage3.Controls.Add(Me.UiCheckBoxRememberLoginDetails)
        Me.UiTabPage3.Controls.Add(Me.Label6)
        Me.UiTabPage3.Controls.Add(Me.Label4)
        Me.UiTabPage3.Controls.Add(Me.EditBoxPassword)
        Me.UiTabPage3.Controls.Add(Me.EditBoxUserName)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox5)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox8)
        Me.UiTabPage3.Controls.Add(Me.Label15)
        Me.UiTabPage3.Controls.Add(Me.UiButtonWelcomeStart)
        Me.UiTabPage3.Controls.Add(Me.UiButtonHelp)
        Me.UiTabPage3.Key = "welcome"
        Me.UiTabPage3.Location = New System.Drawing.Point(0, 23)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.PanelFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.None
        Me.UiTabPage3.Size = New System.Drawing.Size(488, 350)
        Me.UiTabPage3.TabIndex = 0
        Me.UiTabPage3.Text = "Welcome"
        '
        'LinkLabelPasswordRecovery
        '
        Me.LinkLabelPasswordRecovery.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelPasswordRecovery.Location = New System.Drawing.Point(40, 272)
        Me.LinkLabelPasswordRecovery.Name = "LinkLabelPasswordRecovery"
        Me.LinkLabelPasswordRecovery.Size = New System.Drawing.Size(312, 21)
        Me.LinkLabelPasswordRecovery.TabIndex = 4
        Me.LinkLabelPasswordRecovery.TabStop = True
        Me.LinkLabelPasswordRecovery.Text = "Click here to retrieve your TalviRa Live login details"
        Me.LinkLabelPasswordRecovery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(40, 248)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 21)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "Forgot your password?"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(40, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 21)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "Please provide your TalviRa login details:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiCheckBoxRememberLoginDetails
        '
        Me.UiCheckBoxRememberLoginDetails.BackColor = System.Drawing.Color.Transparent
        Me.UiCheckBoxRememberLoginDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiCheckBoxRememberLoginDetails.Location = New System.Drawing.Point(40, 216)
        Me.UiCheckBoxRememberLoginDetails.Name = "UiCheckBoxRememberLoginDetails"
        Me.UiCheckBoxRememberLoginDetails.Size = New System.Drawing.Size(256, 21)
        Me.UiCheckBoxRememberLoginDetails.TabIndex = 3
        Me.UiCheckBoxRememberLoginDetails.Text = "Remember my login details"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(40, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 21)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "Password:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(40, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 21)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "User Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EditBoxPassword
        '
        Me.EditBoxPassword.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.EditBoxPassword.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.EditBoxPassword.Location = New System.Drawing.Point(112, 192)
        Me.EditBoxPassword.Name = "EditBoxPassword"
        Me.EditBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.EditBoxPassword.Size = New System.Drawing.Size(184, 21)
        Me.EditBoxPassword.TabIndex = 2
        Me.EditBoxPassword.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'EditBoxUserName
        '
        Me.EditBoxUserName.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.EditBoxUserName.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.EditBoxUserName.Location = New System.Drawing.Point(112, 168)
        Me.EditBoxUserName.Name = "EditBoxUserName"
        Me.EditBoxUserName.Size = New System.Drawing.Size(184, 21)
        Me.EditBoxUserName.TabIndex = 1
        Me.EditBoxUserName.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox5.Location = New System.Drawing.Point(16, 304)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(459, 8)
        Me.UiGroupBox5.TabIndex = 7
        Me.UiGroupBox5.UseThemes = False
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.UiGroupBox8.Controls.Add(Me.UiGroupBox9)
        Me.UiGroupBox8.DockPadding.All = 1
        Me.UiGroupBox8.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox8.Location = New System.Drawing.Point(40, 56)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(408, 80)
        Me.UiGroupBox8.TabIndex = 85
        '
        'UiGroupBox9
        '
        Me.UiGroupBox9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.UiGroupBox9.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Gradient
        Me.UiGroupBox9.Controls.Add(Me.Label16)
        Me.UiGroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox9.DockPadding.All = 5
        Me.UiGroupBox9.FormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.None
        Me.UiGroupBox9.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox9.Location = New System.Drawing.Point(1, 1)
        Me.UiGroupBox9.Name = "UiGroupBox9"
        Me.UiGroupBox9.Size = New System.Drawing.Size(406, 78)
        Me.UiGroupBox9.TabIndex = 86
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(5, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(396, 68)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "This tool allows for the making of back-ups quickly and without effort. Brightline'" & _
            "s Service Contract stipulates that website owners are required to make back-ups " & _
            "of their data. Nothing contained in the Service Contract shall be construed as a" & _
            " representation that any back-ups of data implemented by Brightline will be succe" & _
            "ssful or in any way will avoid disaster."
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(440, 40)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Welcome"
        '
        'UiButtonWelcomeStart
        '
        Me.UiButtonWelcomeStart.Location = New System.Drawing.Point(368, 328)
        Me.UiButtonWelcomeStart.Name = "UiButtonWelcomeStart"
        Me.UiButtonWelcomeStart.Size = New System.Drawing.Size(104, 32)
        Me.UiButtonWelcomeStart.TabIndex = 6
        Me.UiButtonWelcomeStart.Text = "&Continue >>"
        Me.UiButtonWelcomeStart.UseThemes = False
        Me.UiButtonWelcomeStart.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiButtonHelp
        '
        Me.UiButtonHelp.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.UiButtonHelp.DropDownContextMenu = Me.UiContextMenu1
        Me.UiButtonHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiButtonHelp.Icon = CType(resources.GetObject("UiButtonHelp.Icon"), System.Drawing.Icon)
        Me.UiButtonHelp.Location = New System.Drawing.Point(16, 328)
        Me.UiButtonHelp.Name = "UiButtonHelp"
        Me.UiButtonHelp.ShowFocusRectangle = False
        Me.UiButtonHelp.Size = New System.Drawing.Size(72, 32)
        Me.UiButtonHelp.TabIndex = 5
        Me.UiButtonHelp.Text = "&Help"
        Me.UiButtonHelp.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.UiButtonHelp.UseThemes = False
        Me.UiButtonHelp.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiTabPage5
        '
        Me.UiTabPage5.Controls.Add(Me.lbllocationdatabase)
        Me.UiTabPage5.Controls.Add(Me.lbllocationwebsite)
        Me.UiTabPage5.Controls.Add(Me.Label14)
        Me.UiTabPage5.Controls.Add(Me.Label12)
        Me.UiTabPage5.Controls.Add(Me.UiButtonHelp2)
        Me.UiTabPage5.Controls.Add(Me.EditBoxDestinationFolder)
        Me.UiTabPage5.Controls.Add(Me.Label17)
        Me.UiTabPage5.Controls.Add(Me.UiButtonBack)
        Me.UiTabPage5.Controls.Add(Me.Label13)
        Me.UiTabPage5.Controls.Add(Me.UiCheckBoxZip)
        Me.UiTabPage5.Controls.Add(Me.Label8)
        Me.UiTabPage5.Controls.Add(Me.Label5)
        Me.UiTabPage5.Controls.Add(Me.UiButtonStart)
        Me.UiTabPage5.Controls.Add(Me.UiGroupBox12)
        Me.UiTabPage5.Key = "destination"
        Me.UiTabPage5.Location = New System.Drawing.Point(0, 23)
        Me.UiTabPage5.Name = "UiTabPage5"
        Me.UiTabPage5.PanelFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.None
        Me.UiTabPage5.Size = New System.Drawing.Size(488, 350)
        Me.UiTabPage5.TabIndex = 5
        Me.UiTabPage5.Text = "Destination"
        Me.UiTabPage5.Visible = False
        '
        'lbllocationdatabase
        '
        Me.lbllocationdatabase.BackColor = System.Drawing.Color.Transparent
        Me.lbllocationdatabase.Location = New System.Drawing.Point(115, 128)
        Me.lbllocationdatabase.Name = "lbllocationdatabase"
        Me.lbllocationdatabase.Size = New System.Drawing.Size(344, 24)
        Me.lbllocationdatabase.TabIndex = 98
        Me.lbllocationdatabase.Text = "\Database\"
        Me.lbllocationdatabase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbllocationwebsite
        '
        Me.lbllocationwebsite.BackColor = System.Drawing.Color.Transparent
        Me.lbllocationwebsite.Location = New System.Drawing.Point(115, 104)
        Me.lbllocationwebsite.Name = "lbllocationwebsite"
        Me.lbllocationwebsite.Size = New System.Drawing.Size(344, 24)
        Me.lbllocationwebsite.TabIndex = 97
        Me.lbllocationwebsite.Text = "\Website\"
        Me.lbllocationwebsite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(40, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 24)
        Me.Label14.TabIndex = 96
        Me.Label14.Text = "Database file:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(40, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 24)
        Me.Label12.TabIndex = 95
        Me.Label12.Text = "Website files:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiButtonHelp2
        '
        Me.UiButtonHelp2.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.UiButtonHelp2.DropDownContextMenu = Me.UiContextMenu1
        Me.UiButtonHelp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiButtonHelp2.Icon = CType(resources.GetObject("UiButtonHelp2.Icon"), System.Drawing.Icon)
        Me.UiButtonHelp2.Location = New System.Drawing.Point(16, 328)
        Me.UiButtonHelp2.Name = "UiButtonHelp2"
        Me.UiButtonHelp2.ShowFocusRectangle = False
        Me.UiButtonHelp2.Size = New System.Drawing.Size(72, 32)
        Me.UiButtonHelp2.TabIndex = 11
        Me.UiButtonHelp2.Text = "&Help"
        Me.UiButtonHelp2.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.UiButtonHelp2.UseThemes = False
        Me.UiButtonHelp2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'EditBoxDestinationFolder
        '
        Me.EditBoxDestinationFolder.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.EditBoxDestinationFolder.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.EditBoxDestinationFolder.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.EditBoxDestinationFolder.Location = New System.Drawing.Point(96, 80)
        Me.EditBoxDestinationFolder.Name = "EditBoxDestinationFolder"
        Me.EditBoxDestinationFolder.Size = New System.Drawing.Size(368, 21)
        Me.EditBoxDestinationFolder.TabIndex = 8
        Me.EditBoxDestinationFolder.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(40, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(264, 21)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Back-up Options:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiButtonBack
        '
        Me.UiButtonBack.Location = New System.Drawing.Point(256, 328)
        Me.UiButtonBack.Name = "UiButtonBack"
        Me.UiButtonBack.Size = New System.Drawing.Size(104, 32)
        Me.UiButtonBack.TabIndex = 12
        Me.UiButtonBack.Text = "<< &Back"
        Me.UiButtonBack.UseThemes = False
        Me.UiButtonBack.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(40, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 21)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "Location:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiCheckBoxZip
        '
        Me.UiCheckBoxZip.BackColor = System.Drawing.Color.Transparent
        Me.UiCheckBoxZip.Checked = True
        Me.UiCheckBoxZip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UiCheckBoxZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiCheckBoxZip.Location = New System.Drawing.Point(42, 192)
        Me.UiCheckBoxZip.Name = "UiCheckBoxZip"
        Me.UiCheckBoxZip.Size = New System.Drawing.Size(256, 21)
        Me.UiCheckBoxZip.TabIndex = 9
        Me.UiCheckBoxZip.Text = "Compress my back-up into a ZIP file"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(168, 21)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "Back-up Destination:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(456, 40)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Where would you like to back-up to?"
        '
        'UiButtonStart
        '
        Me.UiButtonStart.Location = New System.Drawing.Point(368, 328)
        Me.UiButtonStart.Name = "UiButtonStart"
        Me.UiButtonStart.Size = New System.Drawing.Size(104, 32)
        Me.UiButtonStart.TabIndex = 7
        Me.UiButtonStart.Text = "&Start Back-up"
        Me.UiButtonStart.UseThemes = False
        Me.UiButtonStart.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiGroupBox12
        '
        Me.UiGroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox12.Location = New System.Drawing.Point(16, 304)
        Me.UiGroupBox12.Name = "UiGroupBox12"
        Me.UiGroupBox12.Size = New System.Drawing.Size(459, 8)
        Me.UiGroupBox12.TabIndex = 89
        Me.UiGroupBox12.UseThemes = False
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.UiButtonCancel)
        Me.UiTabPage2.Controls.Add(Me.UiButtonHelp3)
        Me.UiTabPage2.Controls.Add(Me.Label29)
        Me.UiTabPage2.Controls.Add(Me.Label28)
        Me.UiTabPage2.Controls.Add(Me.Label20)
        Me.UiTabPage2.Controls.Add(Me.Label19)
        Me.UiTabPage2.Controls.Add(Me.lblAllFiles_AllBytesTransferred)
        Me.UiTabPage2.Controls.Add(Me.UiGroupBox13)
        Me.UiTabPage2.Controls.Add(Me.Label3)
        Me.UiTabPage2.Controls.Add(Me.Label2)
        Me.UiTabPage2.Controls.Add(Me.Label18)
        Me.UiTabPage2.Controls.Add(Me.UiProgressBarAllFiles)
        Me.UiTabPage2.Controls.Add(Me.UiProgressBarCurrentFile)
        Me.UiTabPage2.Controls.Add(Me.Label7)
        Me.UiTabPage2.Controls.Add(Me.lblCurrentFile_ProgressDisplay)
        Me.UiTabPage2.Controls.Add(Me.lblAllFiles_ProgressDisplay)
        Me.UiTabPage2.Controls.Add(Me.lblCurrentFile_FullName)
        Me.UiTabPage2.Controls.Add(Me.Label1)
        Me.UiTabPage2.Controls.Add(Me.lblTransferSpeed)
        Me.UiTabPage2.Controls.Add(Me.Label10)
        Me.UiTabPage2.Controls.Add(Me.lblStatus)
        Me.UiTabPage2.Controls.Add(Me.UiButtonStartAgain)
        Me.UiTabPage2.Key = "backup_website"
        Me.UiTabPage2.Location = New System.Drawing.Point(0, 23)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.PanelFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.None
        Me.UiTabPage2.Size = New System.Drawing.Size(488, 350)
        Me.UiTabPage2.TabIndex = 1
        Me.UiTabPage2.Text = "Backup Website"
        Me.UiTabPage2.Visible = False
        '
        'UiButtonCancel
        '
        Me.UiButtonCancel.Location = New System.Drawing.Point(368, 328)
        Me.UiButtonCancel.Name = "UiButtonCancel"
        Me.UiButtonCancel.Size = New System.Drawing.Size(104, 32)
        Me.UiButtonCancel.TabIndex = 13
        Me.UiButtonCancel.Text = "&Cancel Back-up"
        Me.UiButtonCancel.UseThemes = False
        Me.UiButtonCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiButtonHelp3
        '
        Me.UiButtonHelp3.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.UiButtonHelp3.DropDownContextMenu = Me.UiContextMenu1
        Me.UiButtonHelp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiButtonHelp3.Icon = CType(resources.GetObject("UiButtonHelp3.Icon"), System.Drawing.Icon)
        Me.UiButtonHelp3.Location = New System.Drawing.Point(16, 328)
        Me.UiButtonHelp3.Name = "UiButtonHelp3"
        Me.UiButtonHelp3.ShowFocusRectangle = False
        Me.UiButtonHelp3.Size = New System.Drawing.Size(72, 32)
        Me.UiButtonHelp3.TabIndex = 14
        Me.UiButtonHelp3.Text = "&Help"
        Me.UiButtonHelp3.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.UiButtonHelp3.UseThemes = False
        Me.UiButtonHelp3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(16, 280)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(240, 24)
        Me.Label29.TabIndex = 96
        Me.Label29.Text = "* Please wait while back-up in progress"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(40, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 21)
        Me.Label28.TabIndex = 95
        Me.Label28.Text = "Overall Progress:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(40, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(152, 21)
        Me.Label20.TabIndex = 94
        Me.Label20.Text = "Current File Progress:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(40, 112)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.TabIndex = 92
        Me.Label19.Text = "All Bytes Transferred:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAllFiles_AllBytesTransferred
        '
        Me.lblAllFiles_AllBytesTransferred.BackColor = System.Drawing.Color.Transparent
        Me.lblAllFiles_AllBytesTransferred.Location = New System.Drawing.Point(160, 112)
        Me.lblAllFiles_AllBytesTransferred.Name = "lblAllFiles_AllBytesTransferred"
        Me.lblAllFiles_AllBytesTransferred.Size = New System.Drawing.Size(264, 16)
        Me.lblAllFiles_AllBytesTransferred.TabIndex = 93
        Me.lblAllFiles_AllBytesTransferred.Text = "Calculating..."
        Me.lblAllFiles_AllBytesTransferred.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiGroupBox13
        '
        Me.UiGroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox13.Location = New System.Drawing.Point(16, 304)
        Me.UiGroupBox13.Name = "UiGroupBox13"
        Me.UiGroupBox13.Size = New System.Drawing.Size(459, 8)
        Me.UiGroupBox13.TabIndex = 90
        Me.UiGroupBox13.UseThemes = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "File Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(40, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Bytes Transferred:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(280, 40)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Back-up in progress"
        '
        'UiProgressBarAllFiles
        '
        Me.UiProgressBarAllFiles.Location = New System.Drawing.Point(40, 136)
        Me.UiProgressBarAllFiles.Name = "UiProgressBarAllFiles"
        Me.UiProgressBarAllFiles.Size = New System.Drawing.Size(432, 16)
        Me.UiProgressBarAllFiles.TabIndex = 33
        Me.UiProgressBarAllFiles.TabStop = False
        Me.UiProgressBarAllFiles.Text = "UiProgressBarAllFiles"
        Me.UiProgressBarAllFiles.UseThemes = False
        Me.UiProgressBarAllFiles.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'UiProgressBarCurrentFile
        '
        Me.UiProgressBarCurrentFile.Location = New System.Drawing.Point(40, 248)
        Me.UiProgressBarCurrentFile.Name = "UiProgressBarCurrentFile"
        Me.UiProgressBarCurrentFile.Size = New System.Drawing.Size(432, 16)
        Me.UiProgressBarCurrentFile.TabIndex = 34
        Me.UiProgressBarCurrentFile.TabStop = False
        Me.UiProgressBarCurrentFile.Text = "UiProgressBarCurrentFile"
        Me.UiProgressBarCurrentFile.UseThemes = False
        Me.UiProgressBarCurrentFile.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(40, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "All Files:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentFile_ProgressDisplay
        '
        Me.lblCurrentFile_ProgressDisplay.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentFile_ProgressDisplay.Location = New System.Drawing.Point(160, 208)
        Me.lblCurrentFile_ProgressDisplay.Name = "lblCurrentFile_ProgressDisplay"
        Me.lblCurrentFile_ProgressDisplay.Size = New System.Drawing.Size(264, 16)
        Me.lblCurrentFile_ProgressDisplay.TabIndex = 37
        Me.lblCurrentFile_ProgressDisplay.Text = "Calculating..."
        Me.lblCurrentFile_ProgressDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAllFiles_ProgressDisplay
        '
        Me.lblAllFiles_ProgressDisplay.BackColor = System.Drawing.Color.Transparent
        Me.lblAllFiles_ProgressDisplay.Location = New System.Drawing.Point(160, 96)
        Me.lblAllFiles_ProgressDisplay.Name = "lblAllFiles_ProgressDisplay"
        Me.lblAllFiles_ProgressDisplay.Size = New System.Drawing.Size(264, 16)
        Me.lblAllFiles_ProgressDisplay.TabIndex = 38
        Me.lblAllFiles_ProgressDisplay.Text = "Calculating..."
        Me.lblAllFiles_ProgressDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentFile_FullName
        '
        Me.lblCurrentFile_FullName.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentFile_FullName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentFile_FullName.Location = New System.Drawing.Point(160, 192)
        Me.lblCurrentFile_FullName.Name = "lblCurrentFile_FullName"
        Me.lblCurrentFile_FullName.Size = New System.Drawing.Size(264, 16)
        Me.lblCurrentFile_FullName.TabIndex = 41
        Me.lblCurrentFile_FullName.Text = "Calculating..."
        Me.lblCurrentFile_FullName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(40, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Transfer Speed:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTransferSpeed
        '
        Me.lblTransferSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblTransferSpeed.Location = New System.Drawing.Point(160, 224)
        Me.lblTransferSpeed.Name = "lblTransferSpeed"
        Me.lblTransferSpeed.Size = New System.Drawing.Size(264, 16)
        Me.lblTransferSpeed.TabIndex = 48
        Me.lblTransferSpeed.Text = "Calculating..."
        Me.lblTransferSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(40, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Back-up Job Status:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Location = New System.Drawing.Point(160, 80)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(264, 16)
        Me.lblStatus.TabIndex = 40
        Me.lblStatus.Text = "Calculating..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiButtonStartAgain
        '
        Me.UiButtonStartAgain.Location = New System.Drawing.Point(368, 328)
        Me.UiButtonStartAgain.Name = "UiButtonStartAgain"
        Me.UiButtonStartAgain.Size = New System.Drawing.Size(104, 32)
        Me.UiButtonStartAgain.TabIndex = 97
        Me.UiButtonStartAgain.Text = "Start &Again"
        Me.UiButtonStartAgain.UseThemes = False
        Me.UiButtonStartAgain.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 105)
        Me.Panel1.TabIndex = 1000
        '
        'Http1
        '
        Me.Http1.About = ""
        Me.Http1.AuthScheme = nsoftware.IPWorks.HttpAuthSchemes.authBasic
        Me.Http1.FirewallPort = 1080
        Me.Http1.FirewallType = nsoftware.IPWorks.HttpFirewallTypes.fwNone
        Me.Http1.FollowRedirects = nsoftware.IPWorks.HttpFollowRedirects.frNever
        Me.Http1.InvokeThrough = Nothing
        '
        'HttpMYSQL
        '
        Me.HttpMYSQL.About = ""
        Me.HttpMYSQL.AuthScheme = nsoftware.IPWorks.HttpAuthSchemes.authBasic
        Me.HttpMYSQL.FirewallPort = 1080
        Me.HttpMYSQL.FirewallType = nsoftware.IPWorks.HttpFirewallTypes.fwNone
        Me.HttpMYSQL.FollowRedirects = nsoftware.IPWorks.HttpFollowRedirects.frNever
        Me.HttpMYSQL.InvokeThrough = Nothing
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(488, 478)
        Me.Controls.Add(Me.UiTab1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Brightline TalviRa Live Website Back-up"
        CType(Me.UiCommandManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiContextMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.UiTabPage3.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox9.ResumeLayout(False)
        Me.UiTabPage5.ResumeLayout(False)
        CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage2.ResumeLayout(False)
        CType(Me.UiGroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
