Partial Class frm3AxisMillRough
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm3AxisMillRough))
        Me.tabMillPocketing = New System.Windows.Forms.TabControl()
        Me.tabPocket_General = New System.Windows.Forms.TabPage()
        Me.boxWorkSetup = New System.Windows.Forms.GroupBox()
        Me.tboxHeadID = New System.Windows.Forms.TextBox()
        Me.cboxHeadID = New System.Windows.Forms.ComboBox()
        Me.lblHeadID = New System.Windows.Forms.Label()
        Me.tboxSpindleName = New System.Windows.Forms.TextBox()
        Me.boxWorkSetup_size = New System.Windows.Forms.Label()
        Me.cboxSpindleName = New System.Windows.Forms.ComboBox()
        Me.lblSpindleName = New System.Windows.Forms.Label()
        Me.btnWorkSetup = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Progress_1 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.boxMillPocket_4 = New System.Windows.Forms.GroupBox()
        Me.boxMillPocket_4_size = New System.Windows.Forms.Label()
        Me.GeneralComment = New System.Windows.Forms.TextBox()
        Me.btnMillPocket_4 = New System.Windows.Forms.Button()
        Me.boxMillPocket_3 = New System.Windows.Forms.GroupBox()
        Me.btnChipThicknessControl = New System.Windows.Forms.Button()
        Me.tboxUseFeedAndSpeed = New System.Windows.Forms.TextBox()
        Me.boxMillPocket_3_size = New System.Windows.Forms.Label()
        Me.Ramp_Feedrate_PT = New System.Windows.Forms.TextBox()
        Me.Feedrate_PT = New System.Windows.Forms.TextBox()
        Me.Spindle_Speed_SPM = New System.Windows.Forms.TextBox()
        Me.UseFeedAndSpeed = New System.Windows.Forms.ComboBox()
        Me.Ramp_Feedrate_PM = New System.Windows.Forms.TextBox()
        Me.Feedrate_PM = New System.Windows.Forms.TextBox()
        Me.Spindle_Speed_RPM = New System.Windows.Forms.TextBox()
        Me.lblMIllPocket_7 = New System.Windows.Forms.Label()
        Me.lblMillPocket_6 = New System.Windows.Forms.Label()
        Me.lblMillPocket_5 = New System.Windows.Forms.Label()
        Me.lblMillPocket_8 = New System.Windows.Forms.Label()
        Me.lblMillPocket_4 = New System.Windows.Forms.Label()
        Me.lblMIllPocket_3 = New System.Windows.Forms.Label()
        Me.lblMillPocket_2 = New System.Windows.Forms.Label()
        Me.btnMillPocket_3 = New System.Windows.Forms.Button()
        Me.boxMillPocket_2 = New System.Windows.Forms.GroupBox()
        Me.tboxToolName = New System.Windows.Forms.TextBox()
        Me.boxMillPocket_2_size = New System.Windows.Forms.Label()
        Me.btnMillPocket_8 = New System.Windows.Forms.Button()
        Me.ToolName = New System.Windows.Forms.ComboBox()
        Me.lbl_MillPocket_1 = New System.Windows.Forms.Label()
        Me.btnMillPocket_2 = New System.Windows.Forms.Button()
        Me.boxMillPocket_1 = New System.Windows.Forms.GroupBox()
        Me.boxMillPocket_1_size = New System.Windows.Forms.Label()
        Me.OperationName = New System.Windows.Forms.TextBox()
        Me.btnMillPocket_1 = New System.Windows.Forms.Button()
        Me.tabPocket_Strategy = New System.Windows.Forms.TabPage()
        Me.AccuracyBox = New System.Windows.Forms.GroupBox()
        Me.AccuracyBox_size = New System.Windows.Forms.Label()
        Me.Accuracy_Tolerance = New System.Windows.Forms.TextBox()
        Me.ToleranceBox = New System.Windows.Forms.Label()
        Me.AccuracyButton = New System.Windows.Forms.Button()
        Me.boxMillPocket_10 = New System.Windows.Forms.GroupBox()
        Me.tboxFinalStepHeight = New System.Windows.Forms.TextBox()
        Me.tboxIncr_Depth_of_Cut = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FinalStepHeight = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxFinalStepHeight = New System.Windows.Forms.ComboBox()
        Me.boxMillPocket_10_size = New System.Windows.Forms.Label()
        Me.Incr_Depth_of_Cut = New System.Windows.Forms.ComboBox()
        Me.Depth_Of_Cut = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_37 = New System.Windows.Forms.Label()
        Me.lblMillPocket_34 = New System.Windows.Forms.Label()
        Me.btnMillPocket_13 = New System.Windows.Forms.Button()
        Me.boxMillPocket_9 = New System.Windows.Forms.GroupBox()
        Me.CheckAllowance = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.boxMillPocket_9_size = New System.Windows.Forms.Label()
        Me.StockToLeave = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_22 = New System.Windows.Forms.Label()
        Me.btnMillPocket_12 = New System.Windows.Forms.Button()
        Me.boxMillPocket_8 = New System.Windows.Forms.GroupBox()
        Me.pnlRampHelix_Image = New System.Windows.Forms.Panel()
        Me.PictureBox_Helix = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Ramp = New System.Windows.Forms.PictureBox()
        Me.boxMillPocket_8_size = New System.Windows.Forms.Label()
        Me.Ramp_Angle = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_21 = New System.Windows.Forms.Label()
        Me.lblMillPocket_20 = New System.Windows.Forms.Label()
        Me.Plunge_Type = New System.Windows.Forms.ComboBox()
        Me.btnMillPocket_11 = New System.Windows.Forms.Button()
        Me.boxMillPocket_7 = New System.Windows.Forms.GroupBox()
        Me.tboxOverride_Ramp = New System.Windows.Forms.TextBox()
        Me.tboxSideMillStepOver_Override = New System.Windows.Forms.TextBox()
        Me.tboxOverrideSlotFeedrate = New System.Windows.Forms.TextBox()
        Me.tboxOverrideMaxSlotDepth = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Side_mill_Stepover_PCT = New System.Windows.Forms.TextBox()
        Me.pnlSideMill_Image = New System.Windows.Forms.Panel()
        Me.PictureBox_SideMIllNO = New System.Windows.Forms.PictureBox()
        Me.PictureBox_SideMillYES = New System.Windows.Forms.PictureBox()
        Me.Slot_Feedrate_PT = New System.Windows.Forms.TextBox()
        Me.boxMillPocket_7_size = New System.Windows.Forms.Label()
        Me.Dwell_After_Plunge = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_32 = New System.Windows.Forms.Label()
        Me.Ramp_Spindle_Speed_SPM = New System.Windows.Forms.TextBox()
        Me.Ramp_Spindle_Speed_RPM = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_31 = New System.Windows.Forms.Label()
        Me.OverrideSlotFeedrate = New System.Windows.Forms.ComboBox()
        Me.lblMillPocket_30 = New System.Windows.Forms.Label()
        Me.OverrideMaxSlotDepth = New System.Windows.Forms.ComboBox()
        Me.lblMillPocket_29 = New System.Windows.Forms.Label()
        Me.Side_mill_Stepover = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_16 = New System.Windows.Forms.Label()
        Me.Slot_Feedrate_PM = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_18 = New System.Windows.Forms.Label()
        Me.Slot_Depth_of_Cut = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_17 = New System.Windows.Forms.Label()
        Me.Override_Ramp = New System.Windows.Forms.ComboBox()
        Me.SideMillStepOver_Override = New System.Windows.Forms.ComboBox()
        Me.SideMillOnly = New System.Windows.Forms.ComboBox()
        Me.lblMillPocket_19 = New System.Windows.Forms.Label()
        Me.lblMillPocket_15 = New System.Windows.Forms.Label()
        Me.lblMillPocket_14 = New System.Windows.Forms.Label()
        Me.btnMillPocket_10 = New System.Windows.Forms.Button()
        Me.boxMillPocket_6 = New System.Windows.Forms.GroupBox()
        Me.pnlClimbConventional_Image = New System.Windows.Forms.Panel()
        Me.PictureBox_Conventional = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Climb = New System.Windows.Forms.PictureBox()
        Me.boxMillPocket_6_size = New System.Windows.Forms.Label()
        Me.btnMillPocket_9 = New System.Windows.Forms.Button()
        Me.High_Feedrate_PT = New System.Windows.Forms.TextBox()
        Me.High_Feedrate_PM = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Smoothing_Radius = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Stepover_PCT = New System.Windows.Forms.TextBox()
        Me.Stepover = New System.Windows.Forms.TextBox()
        Me.Toolpath_CCW = New System.Windows.Forms.ComboBox()
        Me.lblMillPocket_13 = New System.Windows.Forms.Label()
        Me.lblMillPocket_12 = New System.Windows.Forms.Label()
        Me.lblMillPocket_11 = New System.Windows.Forms.Label()
        Me.lblMillPocket_10 = New System.Windows.Forms.Label()
        Me.tab_Limits = New System.Windows.Forms.TabPage()
        Me.boxStockAutomation = New System.Windows.Forms.GroupBox()
        Me.lbxPreviousOperations_ID = New System.Windows.Forms.ListBox()
        Me.boxStockAutomation_size = New System.Windows.Forms.Label()
        Me.lblPreviousOperations = New System.Windows.Forms.Label()
        Me.lbxPreviousOperations = New System.Windows.Forms.ListBox()
        Me.lblAllPreviousOperations = New System.Windows.Forms.Label()
        Me.tboxAllPreviousOperations = New System.Windows.Forms.TextBox()
        Me.cbxAllPreviousOperations = New System.Windows.Forms.ComboBox()
        Me.lblStockAutomation = New System.Windows.Forms.Label()
        Me.tboxStockAutomation = New System.Windows.Forms.TextBox()
        Me.cbxStockAutomation = New System.Windows.Forms.ComboBox()
        Me.btnStockAutomation = New System.Windows.Forms.Button()
        Me.boxToolPathBoundary = New System.Windows.Forms.GroupBox()
        Me.tboxToolPathBoundary = New System.Windows.Forms.TextBox()
        Me.txtProfileOffset = New System.Windows.Forms.TextBox()
        Me.lblProfileOffset = New System.Windows.Forms.Label()
        Me.btnBoundaryFeature = New System.Windows.Forms.Button()
        Me.cbxToolPathBoundary = New System.Windows.Forms.ComboBox()
        Me.lblBoundaryContour = New System.Windows.Forms.Label()
        Me.txtBoundaryFeature = New System.Windows.Forms.TextBox()
        Me.lblBoundaryFeature = New System.Windows.Forms.Label()
        Me.btnToolPathBoundary = New System.Windows.Forms.Button()
        Me.boxToolPathBoundary_size = New System.Windows.Forms.Label()
        Me.boxIslandFeatures = New System.Windows.Forms.GroupBox()
        Me.boxIslandFeatures_size = New System.Windows.Forms.Label()
        Me.lbxBoundaryIslandFeatures = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnIslandFeatures = New System.Windows.Forms.Button()
        Me.boxMillPocket_11 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnMillPocket_19 = New System.Windows.Forms.Button()
        Me.Bottom_Z_Limit = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.boxMillPocket_11_size = New System.Windows.Forms.Label()
        Me.Top_Z_Limit = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_24 = New System.Windows.Forms.Label()
        Me.btnMillPocket_14 = New System.Windows.Forms.Button()
        Me.tabPocket_Links = New System.Windows.Forms.TabPage()
        Me.boxMillPocket_13 = New System.Windows.Forms.GroupBox()
        Me.pnlRegionZLevel_Image = New System.Windows.Forms.Panel()
        Me.pbxRegion = New System.Windows.Forms.PictureBox()
        Me.pbxZLevel = New System.Windows.Forms.PictureBox()
        Me.boxMillPocket_13_size = New System.Windows.Forms.Label()
        Me.Machining_Priority = New System.Windows.Forms.ComboBox()
        Me.lblMillPocket_28 = New System.Windows.Forms.Label()
        Me.btnMillPocket_16 = New System.Windows.Forms.Button()
        Me.boxMillPocket_12 = New System.Windows.Forms.GroupBox()
        Me.CheckClearance = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.boxMillPocket_12_size = New System.Windows.Forms.Label()
        Me.btnMillPocket_17 = New System.Windows.Forms.Button()
        Me.Reposition_Clearance = New System.Windows.Forms.TextBox()
        Me.Plunge_Clearance = New System.Windows.Forms.TextBox()
        Me.Rapid_Plane_Z = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_27 = New System.Windows.Forms.Label()
        Me.lblMillPocket_26 = New System.Windows.Forms.Label()
        Me.lblMillPocket_25 = New System.Windows.Forms.Label()
        Me.btnMillPocket_15 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.boxMillPocket_5 = New System.Windows.Forms.GroupBox()
        Me.FillerPanel = New System.Windows.Forms.Panel()
        Me.PictureBox_Help = New System.Windows.Forms.PictureBox()
        Me.PictureBox_OK = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Cancel = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Lightbulb = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerForRenroraCall = New System.Windows.Forms.Timer(Me.components)
        Me.ImageToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlTabStrip = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemDefaultAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabMillPocketing.SuspendLayout()
        Me.tabPocket_General.SuspendLayout()
        Me.boxWorkSetup.SuspendLayout()
        Me.Progress_1.SuspendLayout()
        Me.boxMillPocket_4.SuspendLayout()
        Me.boxMillPocket_3.SuspendLayout()
        Me.boxMillPocket_2.SuspendLayout()
        Me.boxMillPocket_1.SuspendLayout()
        Me.tabPocket_Strategy.SuspendLayout()
        Me.AccuracyBox.SuspendLayout()
        Me.boxMillPocket_10.SuspendLayout()
        Me.boxMillPocket_9.SuspendLayout()
        Me.boxMillPocket_8.SuspendLayout()
        Me.pnlRampHelix_Image.SuspendLayout()
        CType(Me.PictureBox_Helix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Ramp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.boxMillPocket_7.SuspendLayout()
        Me.pnlSideMill_Image.SuspendLayout()
        CType(Me.PictureBox_SideMIllNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_SideMillYES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.boxMillPocket_6.SuspendLayout()
        Me.pnlClimbConventional_Image.SuspendLayout()
        CType(Me.PictureBox_Conventional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Climb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Limits.SuspendLayout()
        Me.boxStockAutomation.SuspendLayout()
        Me.boxToolPathBoundary.SuspendLayout()
        Me.boxIslandFeatures.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.boxMillPocket_11.SuspendLayout()
        Me.tabPocket_Links.SuspendLayout()
        Me.boxMillPocket_13.SuspendLayout()
        Me.pnlRegionZLevel_Image.SuspendLayout()
        CType(Me.pbxRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxZLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.boxMillPocket_12.SuspendLayout()
        Me.boxMillPocket_5.SuspendLayout()
        CType(Me.PictureBox_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Lightbulb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMillPocketing
        '
        Me.tabMillPocketing.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tabMillPocketing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_General)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_Strategy)
        Me.tabMillPocketing.Controls.Add(Me.tab_Limits)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_Links)
        Me.tabMillPocketing.ImageList = Me.ImageList1
        Me.tabMillPocketing.Location = New System.Drawing.Point(2, 38)
        Me.tabMillPocketing.Multiline = True
        Me.tabMillPocketing.Name = "tabMillPocketing"
        Me.tabMillPocketing.SelectedIndex = 0
        Me.tabMillPocketing.Size = New System.Drawing.Size(776, 890)
        Me.tabMillPocketing.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabMillPocketing.TabIndex = 0
        Me.tabMillPocketing.TabStop = False
        '
        'tabPocket_General
        '
        Me.tabPocket_General.BackColor = System.Drawing.Color.White
        Me.tabPocket_General.Controls.Add(Me.boxWorkSetup)
        Me.tabPocket_General.Controls.Add(Me.Panel1)
        Me.tabPocket_General.Controls.Add(Me.Progress_1)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_4)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_3)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_2)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_1)
        Me.tabPocket_General.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPocket_General.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabPocket_General.ImageIndex = 1
        Me.tabPocket_General.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_General.Name = "tabPocket_General"
        Me.tabPocket_General.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPocket_General.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_General.TabIndex = 0
        Me.tabPocket_General.Text = "General"
        Me.tabPocket_General.UseVisualStyleBackColor = True
        '
        'boxWorkSetup
        '
        Me.boxWorkSetup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxWorkSetup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxWorkSetup.Controls.Add(Me.tboxHeadID)
        Me.boxWorkSetup.Controls.Add(Me.cboxHeadID)
        Me.boxWorkSetup.Controls.Add(Me.lblHeadID)
        Me.boxWorkSetup.Controls.Add(Me.tboxSpindleName)
        Me.boxWorkSetup.Controls.Add(Me.boxWorkSetup_size)
        Me.boxWorkSetup.Controls.Add(Me.cboxSpindleName)
        Me.boxWorkSetup.Controls.Add(Me.lblSpindleName)
        Me.boxWorkSetup.Controls.Add(Me.btnWorkSetup)
        Me.boxWorkSetup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.boxWorkSetup.Location = New System.Drawing.Point(3, 408)
        Me.boxWorkSetup.Name = "boxWorkSetup"
        Me.boxWorkSetup.Size = New System.Drawing.Size(743, 129)
        Me.boxWorkSetup.TabIndex = 0
        Me.boxWorkSetup.TabStop = False
        Me.boxWorkSetup.Visible = False
        '
        'tboxHeadID
        '
        Me.tboxHeadID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxHeadID.Location = New System.Drawing.Point(220, 64)
        Me.tboxHeadID.Name = "tboxHeadID"
        Me.tboxHeadID.ReadOnly = True
        Me.tboxHeadID.Size = New System.Drawing.Size(212, 20)
        Me.tboxHeadID.TabIndex = 0
        Me.tboxHeadID.TabStop = False
        Me.tboxHeadID.Tag = "String"
        Me.tboxHeadID.Text = "On top"
        '
        'cboxHeadID
        '
        Me.cboxHeadID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxHeadID.FormattingEnabled = True
        Me.cboxHeadID.Location = New System.Drawing.Point(158, 63)
        Me.cboxHeadID.Name = "cboxHeadID"
        Me.cboxHeadID.Size = New System.Drawing.Size(434, 21)
        Me.cboxHeadID.TabIndex = 0
        Me.cboxHeadID.TabStop = False
        Me.cboxHeadID.Tag = "String"
        Me.cboxHeadID.Text = "?????"
        '
        'lblHeadID
        '
        Me.lblHeadID.AutoSize = True
        Me.lblHeadID.Location = New System.Drawing.Point(18, 66)
        Me.lblHeadID.Name = "lblHeadID"
        Me.lblHeadID.Size = New System.Drawing.Size(47, 13)
        Me.lblHeadID.TabIndex = 0
        Me.lblHeadID.Text = "Head ID"
        Me.lblHeadID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tboxSpindleName
        '
        Me.tboxSpindleName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxSpindleName.Location = New System.Drawing.Point(217, 33)
        Me.tboxSpindleName.Name = "tboxSpindleName"
        Me.tboxSpindleName.ReadOnly = True
        Me.tboxSpindleName.Size = New System.Drawing.Size(212, 20)
        Me.tboxSpindleName.TabIndex = 0
        Me.tboxSpindleName.TabStop = False
        Me.tboxSpindleName.Tag = "String"
        Me.tboxSpindleName.Text = "On top"
        '
        'boxWorkSetup_size
        '
        Me.boxWorkSetup_size.AutoSize = True
        Me.boxWorkSetup_size.Location = New System.Drawing.Point(14, 100)
        Me.boxWorkSetup_size.Name = "boxWorkSetup_size"
        Me.boxWorkSetup_size.Size = New System.Drawing.Size(19, 13)
        Me.boxWorkSetup_size.TabIndex = 0
        Me.boxWorkSetup_size.Text = "67"
        Me.boxWorkSetup_size.Visible = False
        '
        'cboxSpindleName
        '
        Me.cboxSpindleName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxSpindleName.FormattingEnabled = True
        Me.cboxSpindleName.Location = New System.Drawing.Point(155, 32)
        Me.cboxSpindleName.Name = "cboxSpindleName"
        Me.cboxSpindleName.Size = New System.Drawing.Size(434, 21)
        Me.cboxSpindleName.TabIndex = 0
        Me.cboxSpindleName.TabStop = False
        Me.cboxSpindleName.Tag = "String"
        Me.cboxSpindleName.Text = "?????"
        '
        'lblSpindleName
        '
        Me.lblSpindleName.AutoSize = True
        Me.lblSpindleName.Location = New System.Drawing.Point(15, 35)
        Me.lblSpindleName.Name = "lblSpindleName"
        Me.lblSpindleName.Size = New System.Drawing.Size(73, 13)
        Me.lblSpindleName.TabIndex = 0
        Me.lblSpindleName.Text = "Spindle Name"
        Me.lblSpindleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnWorkSetup
        '
        Me.btnWorkSetup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWorkSetup.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnWorkSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWorkSetup.Image = My.Resources.Resources.Down_Arrow
        Me.btnWorkSetup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWorkSetup.Location = New System.Drawing.Point(0, 0)
        Me.btnWorkSetup.Name = "btnWorkSetup"
        Me.btnWorkSetup.Size = New System.Drawing.Size(742, 23)
        Me.btnWorkSetup.TabIndex = 0
        Me.btnWorkSetup.TabStop = False
        Me.btnWorkSetup.Tag = "Expanded"
        Me.btnWorkSetup.Text = " Work Setup"
        Me.btnWorkSetup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWorkSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnWorkSetup.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(-13, 536)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 100)
        Me.Panel1.TabIndex = 4
        '
        'Progress_1
        '
        Me.Progress_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Progress_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Progress_1.Controls.Add(Me.ProgressBar1)
        Me.Progress_1.Location = New System.Drawing.Point(285, 571)
        Me.Progress_1.Name = "Progress_1"
        Me.Progress_1.Size = New System.Drawing.Size(310, 65)
        Me.Progress_1.TabIndex = 0
        Me.Progress_1.TabStop = False
        Me.Progress_1.Text = "Progress"
        Me.Progress_1.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(26, 21)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(256, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'boxMillPocket_4
        '
        Me.boxMillPocket_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_4.Controls.Add(Me.boxMillPocket_4_size)
        Me.boxMillPocket_4.Controls.Add(Me.GeneralComment)
        Me.boxMillPocket_4.Controls.Add(Me.btnMillPocket_4)
        Me.boxMillPocket_4.Location = New System.Drawing.Point(6, 314)
        Me.boxMillPocket_4.Name = "boxMillPocket_4"
        Me.boxMillPocket_4.Size = New System.Drawing.Size(743, 102)
        Me.boxMillPocket_4.TabIndex = 0
        Me.boxMillPocket_4.TabStop = False
        '
        'boxMillPocket_4_size
        '
        Me.boxMillPocket_4_size.AutoSize = True
        Me.boxMillPocket_4_size.Location = New System.Drawing.Point(18, 81)
        Me.boxMillPocket_4_size.Name = "boxMillPocket_4_size"
        Me.boxMillPocket_4_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_4_size.TabIndex = 2
        Me.boxMillPocket_4_size.Text = "102"
        Me.boxMillPocket_4_size.Visible = False
        '
        'GeneralComment
        '
        Me.GeneralComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GeneralComment.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GeneralComment.Location = New System.Drawing.Point(21, 28)
        Me.GeneralComment.Multiline = True
        Me.GeneralComment.Name = "GeneralComment"
        Me.GeneralComment.Size = New System.Drawing.Size(690, 66)
        Me.GeneralComment.TabIndex = 10
        Me.GeneralComment.TabStop = False
        Me.GeneralComment.Tag = "String"
        '
        'btnMillPocket_4
        '
        Me.btnMillPocket_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_4.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_4.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_4.Name = "btnMillPocket_4"
        Me.btnMillPocket_4.Size = New System.Drawing.Size(740, 23)
        Me.btnMillPocket_4.TabIndex = 0
        Me.btnMillPocket_4.TabStop = False
        Me.btnMillPocket_4.Tag = "Expanded"
        Me.btnMillPocket_4.Text = " Comment"
        Me.btnMillPocket_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_4.UseVisualStyleBackColor = False
        '
        'boxMillPocket_3
        '
        Me.boxMillPocket_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_3.Controls.Add(Me.btnChipThicknessControl)
        Me.boxMillPocket_3.Controls.Add(Me.tboxUseFeedAndSpeed)
        Me.boxMillPocket_3.Controls.Add(Me.boxMillPocket_3_size)
        Me.boxMillPocket_3.Controls.Add(Me.Ramp_Feedrate_PT)
        Me.boxMillPocket_3.Controls.Add(Me.Feedrate_PT)
        Me.boxMillPocket_3.Controls.Add(Me.Spindle_Speed_SPM)
        Me.boxMillPocket_3.Controls.Add(Me.UseFeedAndSpeed)
        Me.boxMillPocket_3.Controls.Add(Me.Ramp_Feedrate_PM)
        Me.boxMillPocket_3.Controls.Add(Me.Feedrate_PM)
        Me.boxMillPocket_3.Controls.Add(Me.Spindle_Speed_RPM)
        Me.boxMillPocket_3.Controls.Add(Me.lblMIllPocket_7)
        Me.boxMillPocket_3.Controls.Add(Me.lblMillPocket_6)
        Me.boxMillPocket_3.Controls.Add(Me.lblMillPocket_5)
        Me.boxMillPocket_3.Controls.Add(Me.lblMillPocket_8)
        Me.boxMillPocket_3.Controls.Add(Me.lblMillPocket_4)
        Me.boxMillPocket_3.Controls.Add(Me.lblMIllPocket_3)
        Me.boxMillPocket_3.Controls.Add(Me.lblMillPocket_2)
        Me.boxMillPocket_3.Controls.Add(Me.btnMillPocket_3)
        Me.boxMillPocket_3.Location = New System.Drawing.Point(6, 150)
        Me.boxMillPocket_3.Name = "boxMillPocket_3"
        Me.boxMillPocket_3.Size = New System.Drawing.Size(742, 158)
        Me.boxMillPocket_3.TabIndex = 0
        Me.boxMillPocket_3.TabStop = False
        '
        'btnChipThicknessControl
        '
        Me.btnChipThicknessControl.Location = New System.Drawing.Point(279, 90)
        Me.btnChipThicknessControl.Name = "btnChipThicknessControl"
        Me.btnChipThicknessControl.Size = New System.Drawing.Size(257, 23)
        Me.btnChipThicknessControl.TabIndex = 0
        Me.btnChipThicknessControl.TabStop = False
        Me.btnChipThicknessControl.Text = "Acitve Chip Thickness Control"
        Me.btnChipThicknessControl.UseVisualStyleBackColor = True
        '
        'tboxUseFeedAndSpeed
        '
        Me.tboxUseFeedAndSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxUseFeedAndSpeed.Location = New System.Drawing.Point(249, 124)
        Me.tboxUseFeedAndSpeed.Name = "tboxUseFeedAndSpeed"
        Me.tboxUseFeedAndSpeed.ReadOnly = True
        Me.tboxUseFeedAndSpeed.Size = New System.Drawing.Size(212, 20)
        Me.tboxUseFeedAndSpeed.TabIndex = 0
        Me.tboxUseFeedAndSpeed.TabStop = False
        Me.tboxUseFeedAndSpeed.Tag = "String"
        Me.tboxUseFeedAndSpeed.Text = "On top"
        Me.tboxUseFeedAndSpeed.Visible = False
        '
        'boxMillPocket_3_size
        '
        Me.boxMillPocket_3_size.AutoSize = True
        Me.boxMillPocket_3_size.Location = New System.Drawing.Point(-3, 142)
        Me.boxMillPocket_3_size.Name = "boxMillPocket_3_size"
        Me.boxMillPocket_3_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_3_size.TabIndex = 0
        Me.boxMillPocket_3_size.Text = "158"
        Me.boxMillPocket_3_size.Visible = False
        '
        'Ramp_Feedrate_PT
        '
        Me.Ramp_Feedrate_PT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ramp_Feedrate_PT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ramp_Feedrate_PT.Location = New System.Drawing.Point(671, 78)
        Me.Ramp_Feedrate_PT.Name = "Ramp_Feedrate_PT"
        Me.Ramp_Feedrate_PT.Size = New System.Drawing.Size(65, 20)
        Me.Ramp_Feedrate_PT.TabIndex = 8
        Me.Ramp_Feedrate_PT.TabStop = False
        Me.Ramp_Feedrate_PT.Tag = "Real"
        Me.Ramp_Feedrate_PT.Text = "0"
        '
        'Feedrate_PT
        '
        Me.Feedrate_PT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Feedrate_PT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Feedrate_PT.Location = New System.Drawing.Point(671, 55)
        Me.Feedrate_PT.Name = "Feedrate_PT"
        Me.Feedrate_PT.Size = New System.Drawing.Size(65, 20)
        Me.Feedrate_PT.TabIndex = 6
        Me.Feedrate_PT.TabStop = False
        Me.Feedrate_PT.Tag = "Real"
        Me.Feedrate_PT.Text = "0"
        '
        'Spindle_Speed_SPM
        '
        Me.Spindle_Speed_SPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Spindle_Speed_SPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Spindle_Speed_SPM.Location = New System.Drawing.Point(671, 32)
        Me.Spindle_Speed_SPM.Name = "Spindle_Speed_SPM"
        Me.Spindle_Speed_SPM.Size = New System.Drawing.Size(65, 20)
        Me.Spindle_Speed_SPM.TabIndex = 4
        Me.Spindle_Speed_SPM.TabStop = False
        Me.Spindle_Speed_SPM.Tag = "Integer"
        Me.Spindle_Speed_SPM.Text = "0"
        '
        'UseFeedAndSpeed
        '
        Me.UseFeedAndSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UseFeedAndSpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UseFeedAndSpeed.FormattingEnabled = True
        Me.UseFeedAndSpeed.Items.AddRange(New Object() {"No", "Yes"})
        Me.UseFeedAndSpeed.Location = New System.Drawing.Point(155, 124)
        Me.UseFeedAndSpeed.Name = "UseFeedAndSpeed"
        Me.UseFeedAndSpeed.Size = New System.Drawing.Size(576, 21)
        Me.UseFeedAndSpeed.TabIndex = 0
        Me.UseFeedAndSpeed.TabStop = False
        Me.UseFeedAndSpeed.Tag = "String"
        Me.UseFeedAndSpeed.Text = "No"
        Me.UseFeedAndSpeed.Visible = False
        '
        'Ramp_Feedrate_PM
        '
        Me.Ramp_Feedrate_PM.BackColor = System.Drawing.Color.DarkKhaki
        Me.Ramp_Feedrate_PM.Location = New System.Drawing.Point(155, 78)
        Me.Ramp_Feedrate_PM.Name = "Ramp_Feedrate_PM"
        Me.Ramp_Feedrate_PM.Size = New System.Drawing.Size(65, 20)
        Me.Ramp_Feedrate_PM.TabIndex = 7
        Me.Ramp_Feedrate_PM.TabStop = False
        Me.Ramp_Feedrate_PM.Tag = "Real"
        Me.Ramp_Feedrate_PM.Text = "50.0"
        '
        'Feedrate_PM
        '
        Me.Feedrate_PM.BackColor = System.Drawing.Color.DarkKhaki
        Me.Feedrate_PM.Location = New System.Drawing.Point(155, 55)
        Me.Feedrate_PM.Name = "Feedrate_PM"
        Me.Feedrate_PM.Size = New System.Drawing.Size(65, 20)
        Me.Feedrate_PM.TabIndex = 5
        Me.Feedrate_PM.TabStop = False
        Me.Feedrate_PM.Tag = "Real"
        Me.Feedrate_PM.Text = "100.0"
        '
        'Spindle_Speed_RPM
        '
        Me.Spindle_Speed_RPM.BackColor = System.Drawing.Color.DarkKhaki
        Me.Spindle_Speed_RPM.Location = New System.Drawing.Point(155, 32)
        Me.Spindle_Speed_RPM.Name = "Spindle_Speed_RPM"
        Me.Spindle_Speed_RPM.Size = New System.Drawing.Size(65, 20)
        Me.Spindle_Speed_RPM.TabIndex = 3
        Me.Spindle_Speed_RPM.TabStop = False
        Me.Spindle_Speed_RPM.Tag = "Integer"
        Me.Spindle_Speed_RPM.Text = "1000"
        '
        'lblMIllPocket_7
        '
        Me.lblMIllPocket_7.AutoSize = True
        Me.lblMIllPocket_7.Location = New System.Drawing.Point(89, 81)
        Me.lblMIllPocket_7.Name = "lblMIllPocket_7"
        Me.lblMIllPocket_7.Size = New System.Drawing.Size(43, 13)
        Me.lblMIllPocket_7.TabIndex = 8
        Me.lblMIllPocket_7.Text = "PM, PT"
        Me.lblMIllPocket_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_6
        '
        Me.lblMillPocket_6.AutoSize = True
        Me.lblMillPocket_6.Location = New System.Drawing.Point(89, 58)
        Me.lblMillPocket_6.Name = "lblMillPocket_6"
        Me.lblMillPocket_6.Size = New System.Drawing.Size(43, 13)
        Me.lblMillPocket_6.TabIndex = 7
        Me.lblMillPocket_6.Text = "PM, PT"
        Me.lblMillPocket_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_5
        '
        Me.lblMillPocket_5.AutoSize = True
        Me.lblMillPocket_5.Location = New System.Drawing.Point(89, 35)
        Me.lblMillPocket_5.Name = "lblMillPocket_5"
        Me.lblMillPocket_5.Size = New System.Drawing.Size(60, 13)
        Me.lblMillPocket_5.TabIndex = 6
        Me.lblMillPocket_5.Text = "RPM, SPM"
        Me.lblMillPocket_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_8
        '
        Me.lblMillPocket_8.AutoSize = True
        Me.lblMillPocket_8.Location = New System.Drawing.Point(15, 127)
        Me.lblMillPocket_8.Name = "lblMillPocket_8"
        Me.lblMillPocket_8.Size = New System.Drawing.Size(125, 13)
        Me.lblMillPocket_8.TabIndex = 4
        Me.lblMillPocket_8.Text = "Use Feed and Speed KB"
        Me.lblMillPocket_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMillPocket_8.Visible = False
        '
        'lblMillPocket_4
        '
        Me.lblMillPocket_4.AutoSize = True
        Me.lblMillPocket_4.Location = New System.Drawing.Point(15, 81)
        Me.lblMillPocket_4.Name = "lblMillPocket_4"
        Me.lblMillPocket_4.Size = New System.Drawing.Size(59, 13)
        Me.lblMillPocket_4.TabIndex = 3
        Me.lblMillPocket_4.Text = "Z Feedrate"
        Me.lblMillPocket_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMIllPocket_3
        '
        Me.lblMIllPocket_3.AutoSize = True
        Me.lblMIllPocket_3.Location = New System.Drawing.Point(15, 58)
        Me.lblMIllPocket_3.Name = "lblMIllPocket_3"
        Me.lblMIllPocket_3.Size = New System.Drawing.Size(66, 13)
        Me.lblMIllPocket_3.TabIndex = 2
        Me.lblMIllPocket_3.Text = "XY Feedrate"
        Me.lblMIllPocket_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_2
        '
        Me.lblMillPocket_2.AutoSize = True
        Me.lblMillPocket_2.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_2.Name = "lblMillPocket_2"
        Me.lblMillPocket_2.Size = New System.Drawing.Size(57, 13)
        Me.lblMillPocket_2.TabIndex = 1
        Me.lblMillPocket_2.Text = "Cut Speed"
        Me.lblMillPocket_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMillPocket_3
        '
        Me.btnMillPocket_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_3.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_3.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_3.Name = "btnMillPocket_3"
        Me.btnMillPocket_3.Size = New System.Drawing.Size(741, 23)
        Me.btnMillPocket_3.TabIndex = 0
        Me.btnMillPocket_3.TabStop = False
        Me.btnMillPocket_3.Tag = "Expanded"
        Me.btnMillPocket_3.Text = " Feeds and Speeds"
        Me.btnMillPocket_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_3.UseVisualStyleBackColor = False
        '
        'boxMillPocket_2
        '
        Me.boxMillPocket_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_2.Controls.Add(Me.tboxToolName)
        Me.boxMillPocket_2.Controls.Add(Me.boxMillPocket_2_size)
        Me.boxMillPocket_2.Controls.Add(Me.btnMillPocket_8)
        Me.boxMillPocket_2.Controls.Add(Me.ToolName)
        Me.boxMillPocket_2.Controls.Add(Me.lbl_MillPocket_1)
        Me.boxMillPocket_2.Controls.Add(Me.btnMillPocket_2)
        Me.boxMillPocket_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.boxMillPocket_2.Location = New System.Drawing.Point(6, 77)
        Me.boxMillPocket_2.Name = "boxMillPocket_2"
        Me.boxMillPocket_2.Size = New System.Drawing.Size(743, 67)
        Me.boxMillPocket_2.TabIndex = 0
        Me.boxMillPocket_2.TabStop = False
        '
        'tboxToolName
        '
        Me.tboxToolName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxToolName.Location = New System.Drawing.Point(217, 33)
        Me.tboxToolName.Name = "tboxToolName"
        Me.tboxToolName.ReadOnly = True
        Me.tboxToolName.Size = New System.Drawing.Size(212, 20)
        Me.tboxToolName.TabIndex = 0
        Me.tboxToolName.TabStop = False
        Me.tboxToolName.Tag = "String"
        Me.tboxToolName.Text = "On top"
        '
        'boxMillPocket_2_size
        '
        Me.boxMillPocket_2_size.AutoSize = True
        Me.boxMillPocket_2_size.Location = New System.Drawing.Point(3, 51)
        Me.boxMillPocket_2_size.Name = "boxMillPocket_2_size"
        Me.boxMillPocket_2_size.Size = New System.Drawing.Size(19, 13)
        Me.boxMillPocket_2_size.TabIndex = 0
        Me.boxMillPocket_2_size.Text = "67"
        Me.boxMillPocket_2_size.Visible = False
        '
        'btnMillPocket_8
        '
        Me.btnMillPocket_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_8.Image = My.Resources.Resources.ToolLibrary
        Me.btnMillPocket_8.Location = New System.Drawing.Point(707, 32)
        Me.btnMillPocket_8.Name = "btnMillPocket_8"
        Me.btnMillPocket_8.Size = New System.Drawing.Size(24, 21)
        Me.btnMillPocket_8.TabIndex = 0
        Me.btnMillPocket_8.TabStop = False
        Me.btnMillPocket_8.UseVisualStyleBackColor = True
        '
        'ToolName
        '
        Me.ToolName.FormattingEnabled = True
        Me.ToolName.Location = New System.Drawing.Point(155, 32)
        Me.ToolName.Name = "ToolName"
        Me.ToolName.Size = New System.Drawing.Size(434, 21)
        Me.ToolName.TabIndex = 0
        Me.ToolName.TabStop = False
        Me.ToolName.Tag = "String"
        Me.ToolName.Text = "?????"
        '
        'lbl_MillPocket_1
        '
        Me.lbl_MillPocket_1.AutoSize = True
        Me.lbl_MillPocket_1.Location = New System.Drawing.Point(15, 35)
        Me.lbl_MillPocket_1.Name = "lbl_MillPocket_1"
        Me.lbl_MillPocket_1.Size = New System.Drawing.Size(42, 13)
        Me.lbl_MillPocket_1.TabIndex = 0
        Me.lbl_MillPocket_1.Text = "Tool ID"
        Me.lbl_MillPocket_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMillPocket_2
        '
        Me.btnMillPocket_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_2.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_2.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_2.Name = "btnMillPocket_2"
        Me.btnMillPocket_2.Size = New System.Drawing.Size(742, 23)
        Me.btnMillPocket_2.TabIndex = 2
        Me.btnMillPocket_2.TabStop = False
        Me.btnMillPocket_2.Tag = "Expanded"
        Me.btnMillPocket_2.Text = " Tool Selection"
        Me.btnMillPocket_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_2.UseVisualStyleBackColor = False
        '
        'boxMillPocket_1
        '
        Me.boxMillPocket_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_1.Controls.Add(Me.boxMillPocket_1_size)
        Me.boxMillPocket_1.Controls.Add(Me.OperationName)
        Me.boxMillPocket_1.Controls.Add(Me.btnMillPocket_1)
        Me.boxMillPocket_1.Location = New System.Drawing.Point(6, 6)
        Me.boxMillPocket_1.Name = "boxMillPocket_1"
        Me.boxMillPocket_1.Size = New System.Drawing.Size(731, 65)
        Me.boxMillPocket_1.TabIndex = 0
        Me.boxMillPocket_1.TabStop = False
        '
        'boxMillPocket_1_size
        '
        Me.boxMillPocket_1_size.AutoSize = True
        Me.boxMillPocket_1_size.Location = New System.Drawing.Point(-3, 49)
        Me.boxMillPocket_1_size.Name = "boxMillPocket_1_size"
        Me.boxMillPocket_1_size.Size = New System.Drawing.Size(19, 13)
        Me.boxMillPocket_1_size.TabIndex = 0
        Me.boxMillPocket_1_size.Text = "65"
        Me.boxMillPocket_1_size.Visible = False
        '
        'OperationName
        '
        Me.OperationName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OperationName.Location = New System.Drawing.Point(18, 29)
        Me.OperationName.Name = "OperationName"
        Me.OperationName.Size = New System.Drawing.Size(698, 20)
        Me.OperationName.TabIndex = 1
        Me.OperationName.TabStop = False
        Me.OperationName.Tag = "String"
        Me.OperationName.Text = "?????"
        '
        'btnMillPocket_1
        '
        Me.btnMillPocket_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_1.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_1.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_1.Name = "btnMillPocket_1"
        Me.btnMillPocket_1.Size = New System.Drawing.Size(730, 23)
        Me.btnMillPocket_1.TabIndex = 0
        Me.btnMillPocket_1.TabStop = False
        Me.btnMillPocket_1.Tag = "Expanded"
        Me.btnMillPocket_1.Text = " Operation Name"
        Me.btnMillPocket_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_1.UseVisualStyleBackColor = False
        '
        'tabPocket_Strategy
        '
        Me.tabPocket_Strategy.AutoScroll = True
        Me.tabPocket_Strategy.BackColor = System.Drawing.Color.White
        Me.tabPocket_Strategy.Controls.Add(Me.AccuracyBox)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_10)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_9)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_8)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_7)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_6)
        Me.tabPocket_Strategy.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_Strategy.Name = "tabPocket_Strategy"
        Me.tabPocket_Strategy.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPocket_Strategy.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_Strategy.TabIndex = 1
        Me.tabPocket_Strategy.Text = "Strategy"
        Me.tabPocket_Strategy.UseVisualStyleBackColor = True
        '
        'AccuracyBox
        '
        Me.AccuracyBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccuracyBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.AccuracyBox.Controls.Add(Me.AccuracyBox_size)
        Me.AccuracyBox.Controls.Add(Me.Accuracy_Tolerance)
        Me.AccuracyBox.Controls.Add(Me.ToleranceBox)
        Me.AccuracyBox.Controls.Add(Me.AccuracyButton)
        Me.AccuracyBox.Location = New System.Drawing.Point(3, 811)
        Me.AccuracyBox.Name = "AccuracyBox"
        Me.AccuracyBox.Size = New System.Drawing.Size(743, 65)
        Me.AccuracyBox.TabIndex = 0
        Me.AccuracyBox.TabStop = False
        '
        'AccuracyBox_size
        '
        Me.AccuracyBox_size.AutoSize = True
        Me.AccuracyBox_size.Location = New System.Drawing.Point(80, 35)
        Me.AccuracyBox_size.Name = "AccuracyBox_size"
        Me.AccuracyBox_size.Size = New System.Drawing.Size(19, 13)
        Me.AccuracyBox_size.TabIndex = 0
        Me.AccuracyBox_size.Text = "65"
        Me.AccuracyBox_size.Visible = False
        '
        'Accuracy_Tolerance
        '
        Me.Accuracy_Tolerance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Accuracy_Tolerance.Location = New System.Drawing.Point(155, 32)
        Me.Accuracy_Tolerance.Name = "Accuracy_Tolerance"
        Me.Accuracy_Tolerance.Size = New System.Drawing.Size(569, 20)
        Me.Accuracy_Tolerance.TabIndex = 37
        Me.Accuracy_Tolerance.TabStop = False
        Me.Accuracy_Tolerance.Tag = "Real"
        '
        'ToleranceBox
        '
        Me.ToleranceBox.AutoSize = True
        Me.ToleranceBox.Location = New System.Drawing.Point(15, 35)
        Me.ToleranceBox.Name = "ToleranceBox"
        Me.ToleranceBox.Size = New System.Drawing.Size(55, 13)
        Me.ToleranceBox.TabIndex = 0
        Me.ToleranceBox.Text = "Tolerance"
        '
        'AccuracyButton
        '
        Me.AccuracyButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccuracyButton.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.AccuracyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccuracyButton.Image = My.Resources.Resources.Down_Arrow
        Me.AccuracyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccuracyButton.Location = New System.Drawing.Point(0, 0)
        Me.AccuracyButton.Name = "AccuracyButton"
        Me.AccuracyButton.Size = New System.Drawing.Size(743, 23)
        Me.AccuracyButton.TabIndex = 0
        Me.AccuracyButton.TabStop = False
        Me.AccuracyButton.Tag = "Expanded"
        Me.AccuracyButton.Text = " Accuracy"
        Me.AccuracyButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccuracyButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AccuracyButton.UseVisualStyleBackColor = False
        '
        'boxMillPocket_10
        '
        Me.boxMillPocket_10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_10.Controls.Add(Me.tboxFinalStepHeight)
        Me.boxMillPocket_10.Controls.Add(Me.tboxIncr_Depth_of_Cut)
        Me.boxMillPocket_10.Controls.Add(Me.Label8)
        Me.boxMillPocket_10.Controls.Add(Me.FinalStepHeight)
        Me.boxMillPocket_10.Controls.Add(Me.Label4)
        Me.boxMillPocket_10.Controls.Add(Me.cbxFinalStepHeight)
        Me.boxMillPocket_10.Controls.Add(Me.boxMillPocket_10_size)
        Me.boxMillPocket_10.Controls.Add(Me.Incr_Depth_of_Cut)
        Me.boxMillPocket_10.Controls.Add(Me.Depth_Of_Cut)
        Me.boxMillPocket_10.Controls.Add(Me.lblMillPocket_37)
        Me.boxMillPocket_10.Controls.Add(Me.lblMillPocket_34)
        Me.boxMillPocket_10.Controls.Add(Me.btnMillPocket_13)
        Me.boxMillPocket_10.Location = New System.Drawing.Point(6, 660)
        Me.boxMillPocket_10.Name = "boxMillPocket_10"
        Me.boxMillPocket_10.Size = New System.Drawing.Size(743, 145)
        Me.boxMillPocket_10.TabIndex = 0
        Me.boxMillPocket_10.TabStop = False
        '
        'tboxFinalStepHeight
        '
        Me.tboxFinalStepHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxFinalStepHeight.Location = New System.Drawing.Point(327, 88)
        Me.tboxFinalStepHeight.Name = "tboxFinalStepHeight"
        Me.tboxFinalStepHeight.ReadOnly = True
        Me.tboxFinalStepHeight.Size = New System.Drawing.Size(212, 20)
        Me.tboxFinalStepHeight.TabIndex = 0
        Me.tboxFinalStepHeight.TabStop = False
        Me.tboxFinalStepHeight.Tag = "String"
        Me.tboxFinalStepHeight.Text = "On top"
        '
        'tboxIncr_Depth_of_Cut
        '
        Me.tboxIncr_Depth_of_Cut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxIncr_Depth_of_Cut.Location = New System.Drawing.Point(327, 61)
        Me.tboxIncr_Depth_of_Cut.Name = "tboxIncr_Depth_of_Cut"
        Me.tboxIncr_Depth_of_Cut.ReadOnly = True
        Me.tboxIncr_Depth_of_Cut.Size = New System.Drawing.Size(212, 20)
        Me.tboxIncr_Depth_of_Cut.TabIndex = 0
        Me.tboxIncr_Depth_of_Cut.TabStop = False
        Me.tboxIncr_Depth_of_Cut.Tag = "String"
        Me.tboxIncr_Depth_of_Cut.Text = "On top"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Final Step Height Value"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label8.Visible = False
        '
        'FinalStepHeight
        '
        Me.FinalStepHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FinalStepHeight.Location = New System.Drawing.Point(165, 111)
        Me.FinalStepHeight.Name = "FinalStepHeight"
        Me.FinalStepHeight.Size = New System.Drawing.Size(559, 20)
        Me.FinalStepHeight.TabIndex = 36
        Me.FinalStepHeight.TabStop = False
        Me.FinalStepHeight.Tag = "Real"
        Me.FinalStepHeight.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Final Step Height"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxFinalStepHeight
        '
        Me.cbxFinalStepHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxFinalStepHeight.FormattingEnabled = True
        Me.cbxFinalStepHeight.Items.AddRange(New Object() {"Yes", "No"})
        Me.cbxFinalStepHeight.Location = New System.Drawing.Point(155, 85)
        Me.cbxFinalStepHeight.Name = "cbxFinalStepHeight"
        Me.cbxFinalStepHeight.Size = New System.Drawing.Size(571, 21)
        Me.cbxFinalStepHeight.TabIndex = 0
        Me.cbxFinalStepHeight.TabStop = False
        Me.cbxFinalStepHeight.Tag = "String"
        Me.cbxFinalStepHeight.Text = "No"
        '
        'boxMillPocket_10_size
        '
        Me.boxMillPocket_10_size.AutoSize = True
        Me.boxMillPocket_10_size.Location = New System.Drawing.Point(109, 93)
        Me.boxMillPocket_10_size.Name = "boxMillPocket_10_size"
        Me.boxMillPocket_10_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_10_size.TabIndex = 0
        Me.boxMillPocket_10_size.Text = "145"
        Me.boxMillPocket_10_size.Visible = False
        '
        'Incr_Depth_of_Cut
        '
        Me.Incr_Depth_of_Cut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Incr_Depth_of_Cut.FormattingEnabled = True
        Me.Incr_Depth_of_Cut.Items.AddRange(New Object() {"Constant", "Before Next Depth of Cut", "Following Depth of Cut"})
        Me.Incr_Depth_of_Cut.Location = New System.Drawing.Point(155, 58)
        Me.Incr_Depth_of_Cut.Name = "Incr_Depth_of_Cut"
        Me.Incr_Depth_of_Cut.Size = New System.Drawing.Size(569, 21)
        Me.Incr_Depth_of_Cut.TabIndex = 0
        Me.Incr_Depth_of_Cut.TabStop = False
        Me.Incr_Depth_of_Cut.Tag = "String"
        Me.Incr_Depth_of_Cut.Text = "Constant"
        '
        'Depth_Of_Cut
        '
        Me.Depth_Of_Cut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Depth_Of_Cut.Location = New System.Drawing.Point(155, 32)
        Me.Depth_Of_Cut.Name = "Depth_Of_Cut"
        Me.Depth_Of_Cut.Size = New System.Drawing.Size(569, 20)
        Me.Depth_Of_Cut.TabIndex = 34
        Me.Depth_Of_Cut.TabStop = False
        Me.Depth_Of_Cut.Tag = "Real"
        Me.Depth_Of_Cut.Text = "0.0"
        '
        'lblMillPocket_37
        '
        Me.lblMillPocket_37.AutoSize = True
        Me.lblMillPocket_37.Location = New System.Drawing.Point(15, 61)
        Me.lblMillPocket_37.Name = "lblMillPocket_37"
        Me.lblMillPocket_37.Size = New System.Drawing.Size(115, 13)
        Me.lblMillPocket_37.TabIndex = 5
        Me.lblMillPocket_37.Text = "Incr. Depth Calculation"
        '
        'lblMillPocket_34
        '
        Me.lblMillPocket_34.AutoSize = True
        Me.lblMillPocket_34.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_34.Name = "lblMillPocket_34"
        Me.lblMillPocket_34.Size = New System.Drawing.Size(94, 13)
        Me.lblMillPocket_34.TabIndex = 0
        Me.lblMillPocket_34.Text = "Incremental Depth"
        '
        'btnMillPocket_13
        '
        Me.btnMillPocket_13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_13.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_13.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_13.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_13.Name = "btnMillPocket_13"
        Me.btnMillPocket_13.Size = New System.Drawing.Size(743, 23)
        Me.btnMillPocket_13.TabIndex = 0
        Me.btnMillPocket_13.TabStop = False
        Me.btnMillPocket_13.Tag = "Expanded"
        Me.btnMillPocket_13.Text = " Depths"
        Me.btnMillPocket_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_13.UseVisualStyleBackColor = False
        '
        'boxMillPocket_9
        '
        Me.boxMillPocket_9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_9.Controls.Add(Me.CheckAllowance)
        Me.boxMillPocket_9.Controls.Add(Me.Label3)
        Me.boxMillPocket_9.Controls.Add(Me.boxMillPocket_9_size)
        Me.boxMillPocket_9.Controls.Add(Me.StockToLeave)
        Me.boxMillPocket_9.Controls.Add(Me.lblMillPocket_22)
        Me.boxMillPocket_9.Controls.Add(Me.btnMillPocket_12)
        Me.boxMillPocket_9.Location = New System.Drawing.Point(6, 546)
        Me.boxMillPocket_9.Name = "boxMillPocket_9"
        Me.boxMillPocket_9.Size = New System.Drawing.Size(740, 93)
        Me.boxMillPocket_9.TabIndex = 0
        Me.boxMillPocket_9.TabStop = False
        '
        'CheckAllowance
        '
        Me.CheckAllowance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckAllowance.Location = New System.Drawing.Point(155, 57)
        Me.CheckAllowance.Name = "CheckAllowance"
        Me.CheckAllowance.Size = New System.Drawing.Size(569, 20)
        Me.CheckAllowance.TabIndex = 0
        Me.CheckAllowance.TabStop = False
        Me.CheckAllowance.Text = "0.01"
        Me.CheckAllowance.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Check Allowance"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'boxMillPocket_9_size
        '
        Me.boxMillPocket_9_size.AutoSize = True
        Me.boxMillPocket_9_size.Location = New System.Drawing.Point(0, 77)
        Me.boxMillPocket_9_size.Name = "boxMillPocket_9_size"
        Me.boxMillPocket_9_size.Size = New System.Drawing.Size(19, 13)
        Me.boxMillPocket_9_size.TabIndex = 5
        Me.boxMillPocket_9_size.Text = "62"
        Me.boxMillPocket_9_size.Visible = False
        '
        'StockToLeave
        '
        Me.StockToLeave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StockToLeave.Location = New System.Drawing.Point(155, 30)
        Me.StockToLeave.Name = "StockToLeave"
        Me.StockToLeave.Size = New System.Drawing.Size(569, 20)
        Me.StockToLeave.TabIndex = 32
        Me.StockToLeave.TabStop = False
        Me.StockToLeave.Tag = "Real"
        Me.StockToLeave.Text = "0.01"
        '
        'lblMillPocket_22
        '
        Me.lblMillPocket_22.AutoSize = True
        Me.lblMillPocket_22.Location = New System.Drawing.Point(15, 33)
        Me.lblMillPocket_22.Name = "lblMillPocket_22"
        Me.lblMillPocket_22.Size = New System.Drawing.Size(87, 13)
        Me.lblMillPocket_22.TabIndex = 0
        Me.lblMillPocket_22.Text = "Stock Allowance"
        Me.lblMillPocket_22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMillPocket_12
        '
        Me.btnMillPocket_12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_12.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_12.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_12.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_12.Name = "btnMillPocket_12"
        Me.btnMillPocket_12.Size = New System.Drawing.Size(740, 23)
        Me.btnMillPocket_12.TabIndex = 0
        Me.btnMillPocket_12.TabStop = False
        Me.btnMillPocket_12.Tag = "Expanded"
        Me.btnMillPocket_12.Text = " Stock Allowance"
        Me.btnMillPocket_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_12.UseVisualStyleBackColor = False
        '
        'boxMillPocket_8
        '
        Me.boxMillPocket_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_8.Controls.Add(Me.pnlRampHelix_Image)
        Me.boxMillPocket_8.Controls.Add(Me.boxMillPocket_8_size)
        Me.boxMillPocket_8.Controls.Add(Me.Ramp_Angle)
        Me.boxMillPocket_8.Controls.Add(Me.lblMillPocket_21)
        Me.boxMillPocket_8.Controls.Add(Me.lblMillPocket_20)
        Me.boxMillPocket_8.Controls.Add(Me.Plunge_Type)
        Me.boxMillPocket_8.Controls.Add(Me.btnMillPocket_11)
        Me.boxMillPocket_8.Location = New System.Drawing.Point(6, 451)
        Me.boxMillPocket_8.Name = "boxMillPocket_8"
        Me.boxMillPocket_8.Size = New System.Drawing.Size(740, 89)
        Me.boxMillPocket_8.TabIndex = 0
        Me.boxMillPocket_8.TabStop = False
        '
        'pnlRampHelix_Image
        '
        Me.pnlRampHelix_Image.Controls.Add(Me.PictureBox_Helix)
        Me.pnlRampHelix_Image.Controls.Add(Me.PictureBox_Ramp)
        Me.pnlRampHelix_Image.Location = New System.Drawing.Point(104, 29)
        Me.pnlRampHelix_Image.Name = "pnlRampHelix_Image"
        Me.pnlRampHelix_Image.Size = New System.Drawing.Size(131, 47)
        Me.pnlRampHelix_Image.TabIndex = 9
        '
        'PictureBox_Helix
        '
        Me.PictureBox_Helix.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.PictureBox_Helix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Helix.Image = My.Resources.Resources.Helix
        Me.PictureBox_Helix.Location = New System.Drawing.Point(104, 26)
        Me.PictureBox_Helix.Name = "PictureBox_Helix"
        Me.PictureBox_Helix.Size = New System.Drawing.Size(36, 30)
        Me.PictureBox_Helix.TabIndex = 1
        Me.PictureBox_Helix.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.PictureBox_Helix, "Helix")
        '
        'PictureBox_Ramp
        '
        Me.PictureBox_Ramp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.PictureBox_Ramp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Ramp.Image = My.Resources.Resources.Ramp
        Me.PictureBox_Ramp.Location = New System.Drawing.Point(3, 28)
        Me.PictureBox_Ramp.Name = "PictureBox_Ramp"
        Me.PictureBox_Ramp.Size = New System.Drawing.Size(55, 30)
        Me.PictureBox_Ramp.TabIndex = 0
        Me.PictureBox_Ramp.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.PictureBox_Ramp, "Ramp")
        '
        'boxMillPocket_8_size
        '
        Me.boxMillPocket_8_size.AutoSize = True
        Me.boxMillPocket_8_size.Location = New System.Drawing.Point(7, 76)
        Me.boxMillPocket_8_size.Name = "boxMillPocket_8_size"
        Me.boxMillPocket_8_size.Size = New System.Drawing.Size(19, 13)
        Me.boxMillPocket_8_size.TabIndex = 5
        Me.boxMillPocket_8_size.Text = "89"
        Me.boxMillPocket_8_size.Visible = False
        '
        'Ramp_Angle
        '
        Me.Ramp_Angle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ramp_Angle.Location = New System.Drawing.Point(155, 56)
        Me.Ramp_Angle.Name = "Ramp_Angle"
        Me.Ramp_Angle.Size = New System.Drawing.Size(571, 20)
        Me.Ramp_Angle.TabIndex = 31
        Me.Ramp_Angle.TabStop = False
        Me.Ramp_Angle.Tag = "Real"
        Me.Ramp_Angle.Text = "3.0"
        '
        'lblMillPocket_21
        '
        Me.lblMillPocket_21.AutoSize = True
        Me.lblMillPocket_21.ForeColor = System.Drawing.Color.Black
        Me.lblMillPocket_21.Location = New System.Drawing.Point(15, 56)
        Me.lblMillPocket_21.Name = "lblMillPocket_21"
        Me.lblMillPocket_21.Size = New System.Drawing.Size(65, 13)
        Me.lblMillPocket_21.TabIndex = 0
        Me.lblMillPocket_21.Tag = "String"
        Me.lblMillPocket_21.Text = "Ramp Angle"
        Me.lblMillPocket_21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_20
        '
        Me.lblMillPocket_20.AutoSize = True
        Me.lblMillPocket_20.Location = New System.Drawing.Point(15, 32)
        Me.lblMillPocket_20.Name = "lblMillPocket_20"
        Me.lblMillPocket_20.Size = New System.Drawing.Size(61, 13)
        Me.lblMillPocket_20.TabIndex = 0
        Me.lblMillPocket_20.Text = "Entry Mode"
        Me.lblMillPocket_20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plunge_Type
        '
        Me.Plunge_Type.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Plunge_Type.FormattingEnabled = True
        Me.Plunge_Type.Location = New System.Drawing.Point(155, 29)
        Me.Plunge_Type.Name = "Plunge_Type"
        Me.Plunge_Type.Size = New System.Drawing.Size(571, 21)
        Me.Plunge_Type.TabIndex = 0
        Me.Plunge_Type.TabStop = False
        Me.Plunge_Type.Tag = "String"
        Me.Plunge_Type.Text = "Ramp"
        '
        'btnMillPocket_11
        '
        Me.btnMillPocket_11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_11.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_11.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_11.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_11.Name = "btnMillPocket_11"
        Me.btnMillPocket_11.Size = New System.Drawing.Size(740, 23)
        Me.btnMillPocket_11.TabIndex = 0
        Me.btnMillPocket_11.TabStop = False
        Me.btnMillPocket_11.Tag = "Expanded"
        Me.btnMillPocket_11.Text = " Entry/Exit"
        Me.btnMillPocket_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_11.UseVisualStyleBackColor = False
        '
        'boxMillPocket_7
        '
        Me.boxMillPocket_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_7.Controls.Add(Me.tboxOverride_Ramp)
        Me.boxMillPocket_7.Controls.Add(Me.tboxSideMillStepOver_Override)
        Me.boxMillPocket_7.Controls.Add(Me.tboxOverrideSlotFeedrate)
        Me.boxMillPocket_7.Controls.Add(Me.tboxOverrideMaxSlotDepth)
        Me.boxMillPocket_7.Controls.Add(Me.Label1)
        Me.boxMillPocket_7.Controls.Add(Me.Side_mill_Stepover_PCT)
        Me.boxMillPocket_7.Controls.Add(Me.pnlSideMill_Image)
        Me.boxMillPocket_7.Controls.Add(Me.Slot_Feedrate_PT)
        Me.boxMillPocket_7.Controls.Add(Me.boxMillPocket_7_size)
        Me.boxMillPocket_7.Controls.Add(Me.Dwell_After_Plunge)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_32)
        Me.boxMillPocket_7.Controls.Add(Me.Ramp_Spindle_Speed_SPM)
        Me.boxMillPocket_7.Controls.Add(Me.Ramp_Spindle_Speed_RPM)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_31)
        Me.boxMillPocket_7.Controls.Add(Me.OverrideSlotFeedrate)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_30)
        Me.boxMillPocket_7.Controls.Add(Me.OverrideMaxSlotDepth)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_29)
        Me.boxMillPocket_7.Controls.Add(Me.Side_mill_Stepover)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_16)
        Me.boxMillPocket_7.Controls.Add(Me.Slot_Feedrate_PM)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_18)
        Me.boxMillPocket_7.Controls.Add(Me.Slot_Depth_of_Cut)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_17)
        Me.boxMillPocket_7.Controls.Add(Me.Override_Ramp)
        Me.boxMillPocket_7.Controls.Add(Me.SideMillStepOver_Override)
        Me.boxMillPocket_7.Controls.Add(Me.SideMillOnly)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_19)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_15)
        Me.boxMillPocket_7.Controls.Add(Me.lblMillPocket_14)
        Me.boxMillPocket_7.Controls.Add(Me.btnMillPocket_10)
        Me.boxMillPocket_7.Location = New System.Drawing.Point(6, 148)
        Me.boxMillPocket_7.Name = "boxMillPocket_7"
        Me.boxMillPocket_7.Size = New System.Drawing.Size(747, 297)
        Me.boxMillPocket_7.TabIndex = 0
        Me.boxMillPocket_7.TabStop = False
        '
        'tboxOverride_Ramp
        '
        Me.tboxOverride_Ramp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxOverride_Ramp.Location = New System.Drawing.Point(327, 218)
        Me.tboxOverride_Ramp.Name = "tboxOverride_Ramp"
        Me.tboxOverride_Ramp.ReadOnly = True
        Me.tboxOverride_Ramp.Size = New System.Drawing.Size(212, 20)
        Me.tboxOverride_Ramp.TabIndex = 0
        Me.tboxOverride_Ramp.TabStop = False
        Me.tboxOverride_Ramp.Tag = "String"
        Me.tboxOverride_Ramp.Text = "On top"
        '
        'tboxSideMillStepOver_Override
        '
        Me.tboxSideMillStepOver_Override.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxSideMillStepOver_Override.Location = New System.Drawing.Point(327, 162)
        Me.tboxSideMillStepOver_Override.Name = "tboxSideMillStepOver_Override"
        Me.tboxSideMillStepOver_Override.ReadOnly = True
        Me.tboxSideMillStepOver_Override.Size = New System.Drawing.Size(212, 20)
        Me.tboxSideMillStepOver_Override.TabIndex = 0
        Me.tboxSideMillStepOver_Override.TabStop = False
        Me.tboxSideMillStepOver_Override.Tag = "String"
        Me.tboxSideMillStepOver_Override.Text = "On top"
        '
        'tboxOverrideSlotFeedrate
        '
        Me.tboxOverrideSlotFeedrate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxOverrideSlotFeedrate.Location = New System.Drawing.Point(364, 114)
        Me.tboxOverrideSlotFeedrate.Name = "tboxOverrideSlotFeedrate"
        Me.tboxOverrideSlotFeedrate.ReadOnly = True
        Me.tboxOverrideSlotFeedrate.Size = New System.Drawing.Size(212, 20)
        Me.tboxOverrideSlotFeedrate.TabIndex = 0
        Me.tboxOverrideSlotFeedrate.TabStop = False
        Me.tboxOverrideSlotFeedrate.Tag = "String"
        Me.tboxOverrideSlotFeedrate.Text = "On top"
        Me.tboxOverrideSlotFeedrate.Visible = False
        '
        'tboxOverrideMaxSlotDepth
        '
        Me.tboxOverrideMaxSlotDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxOverrideMaxSlotDepth.Location = New System.Drawing.Point(416, 60)
        Me.tboxOverrideMaxSlotDepth.Name = "tboxOverrideMaxSlotDepth"
        Me.tboxOverrideMaxSlotDepth.ReadOnly = True
        Me.tboxOverrideMaxSlotDepth.Size = New System.Drawing.Size(212, 20)
        Me.tboxOverrideMaxSlotDepth.TabIndex = 0
        Me.tboxOverrideMaxSlotDepth.TabStop = False
        Me.tboxOverrideMaxSlotDepth.Tag = "String"
        Me.tboxOverrideMaxSlotDepth.Text = "On top"
        Me.tboxOverrideMaxSlotDepth.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(723, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "%"
        '
        'Side_mill_Stepover_PCT
        '
        Me.Side_mill_Stepover_PCT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Side_mill_Stepover_PCT.Location = New System.Drawing.Point(666, 189)
        Me.Side_mill_Stepover_PCT.Name = "Side_mill_Stepover_PCT"
        Me.Side_mill_Stepover_PCT.Size = New System.Drawing.Size(51, 20)
        Me.Side_mill_Stepover_PCT.TabIndex = 48
        Me.Side_mill_Stepover_PCT.TabStop = False
        Me.Side_mill_Stepover_PCT.Tag = "Real"
        '
        'pnlSideMill_Image
        '
        Me.pnlSideMill_Image.Controls.Add(Me.PictureBox_SideMIllNO)
        Me.pnlSideMill_Image.Controls.Add(Me.PictureBox_SideMillYES)
        Me.pnlSideMill_Image.Location = New System.Drawing.Point(181, 29)
        Me.pnlSideMill_Image.Name = "pnlSideMill_Image"
        Me.pnlSideMill_Image.Size = New System.Drawing.Size(112, 57)
        Me.pnlSideMill_Image.TabIndex = 24
        Me.pnlSideMill_Image.Visible = False
        '
        'PictureBox_SideMIllNO
        '
        Me.PictureBox_SideMIllNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_SideMIllNO.Image = My.Resources.Resources.SLOTMILL_final
        Me.PictureBox_SideMIllNO.Location = New System.Drawing.Point(74, 18)
        Me.PictureBox_SideMIllNO.Name = "PictureBox_SideMIllNO"
        Me.PictureBox_SideMIllNO.Size = New System.Drawing.Size(24, 27)
        Me.PictureBox_SideMIllNO.TabIndex = 1
        Me.PictureBox_SideMIllNO.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.PictureBox_SideMIllNO, "No")
        '
        'PictureBox_SideMillYES
        '
        Me.PictureBox_SideMillYES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_SideMillYES.Image = My.Resources.Resources.SIDEMILL_final
        Me.PictureBox_SideMillYES.Location = New System.Drawing.Point(4, 18)
        Me.PictureBox_SideMillYES.Name = "PictureBox_SideMillYES"
        Me.PictureBox_SideMillYES.Size = New System.Drawing.Size(50, 27)
        Me.PictureBox_SideMillYES.TabIndex = 0
        Me.PictureBox_SideMillYES.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.PictureBox_SideMillYES, "Yes")
        '
        'Slot_Feedrate_PT
        '
        Me.Slot_Feedrate_PT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Slot_Feedrate_PT.Location = New System.Drawing.Point(674, 138)
        Me.Slot_Feedrate_PT.Name = "Slot_Feedrate_PT"
        Me.Slot_Feedrate_PT.Size = New System.Drawing.Size(57, 20)
        Me.Slot_Feedrate_PT.TabIndex = 45
        Me.Slot_Feedrate_PT.TabStop = False
        Me.Slot_Feedrate_PT.Tag = "Real"
        '
        'boxMillPocket_7_size
        '
        Me.boxMillPocket_7_size.AutoSize = True
        Me.boxMillPocket_7_size.Location = New System.Drawing.Point(20, 284)
        Me.boxMillPocket_7_size.Name = "boxMillPocket_7_size"
        Me.boxMillPocket_7_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_7_size.TabIndex = 22
        Me.boxMillPocket_7_size.Text = "297"
        Me.boxMillPocket_7_size.Visible = False
        '
        'Dwell_After_Plunge
        '
        Me.Dwell_After_Plunge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dwell_After_Plunge.Location = New System.Drawing.Point(165, 271)
        Me.Dwell_After_Plunge.Name = "Dwell_After_Plunge"
        Me.Dwell_After_Plunge.Size = New System.Drawing.Size(568, 20)
        Me.Dwell_After_Plunge.TabIndex = 52
        Me.Dwell_After_Plunge.TabStop = False
        Me.Dwell_After_Plunge.Tag = "Real"
        Me.Dwell_After_Plunge.Text = "0.0"
        '
        'lblMillPocket_32
        '
        Me.lblMillPocket_32.AutoSize = True
        Me.lblMillPocket_32.Location = New System.Drawing.Point(11, 274)
        Me.lblMillPocket_32.Name = "lblMillPocket_32"
        Me.lblMillPocket_32.Size = New System.Drawing.Size(114, 13)
        Me.lblMillPocket_32.TabIndex = 0
        Me.lblMillPocket_32.Tag = "String"
        Me.lblMillPocket_32.Text = "Dwell Time after Ramp"
        '
        'Ramp_Spindle_Speed_SPM
        '
        Me.Ramp_Spindle_Speed_SPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ramp_Spindle_Speed_SPM.Location = New System.Drawing.Point(674, 246)
        Me.Ramp_Spindle_Speed_SPM.Name = "Ramp_Spindle_Speed_SPM"
        Me.Ramp_Spindle_Speed_SPM.Size = New System.Drawing.Size(57, 20)
        Me.Ramp_Spindle_Speed_SPM.TabIndex = 51
        Me.Ramp_Spindle_Speed_SPM.TabStop = False
        Me.Ramp_Spindle_Speed_SPM.Tag = "Integer"
        '
        'Ramp_Spindle_Speed_RPM
        '
        Me.Ramp_Spindle_Speed_RPM.Location = New System.Drawing.Point(165, 246)
        Me.Ramp_Spindle_Speed_RPM.Name = "Ramp_Spindle_Speed_RPM"
        Me.Ramp_Spindle_Speed_RPM.Size = New System.Drawing.Size(57, 20)
        Me.Ramp_Spindle_Speed_RPM.TabIndex = 50
        Me.Ramp_Spindle_Speed_RPM.TabStop = False
        Me.Ramp_Spindle_Speed_RPM.Tag = "Integer"
        Me.Ramp_Spindle_Speed_RPM.Text = "500"
        '
        'lblMillPocket_31
        '
        Me.lblMillPocket_31.AutoSize = True
        Me.lblMillPocket_31.Location = New System.Drawing.Point(11, 248)
        Me.lblMillPocket_31.Name = "lblMillPocket_31"
        Me.lblMillPocket_31.Size = New System.Drawing.Size(91, 13)
        Me.lblMillPocket_31.TabIndex = 0
        Me.lblMillPocket_31.Tag = "String"
        Me.lblMillPocket_31.Text = "Ramp RPM, SPM"
        '
        'OverrideSlotFeedrate
        '
        Me.OverrideSlotFeedrate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverrideSlotFeedrate.FormattingEnabled = True
        Me.OverrideSlotFeedrate.Items.AddRange(New Object() {"Yes", "No"})
        Me.OverrideSlotFeedrate.Location = New System.Drawing.Point(165, 111)
        Me.OverrideSlotFeedrate.Name = "OverrideSlotFeedrate"
        Me.OverrideSlotFeedrate.Size = New System.Drawing.Size(568, 21)
        Me.OverrideSlotFeedrate.TabIndex = 0
        Me.OverrideSlotFeedrate.TabStop = False
        Me.OverrideSlotFeedrate.Tag = "String"
        Me.OverrideSlotFeedrate.Text = "No"
        '
        'lblMillPocket_30
        '
        Me.lblMillPocket_30.AutoSize = True
        Me.lblMillPocket_30.Location = New System.Drawing.Point(11, 114)
        Me.lblMillPocket_30.Name = "lblMillPocket_30"
        Me.lblMillPocket_30.Size = New System.Drawing.Size(113, 13)
        Me.lblMillPocket_30.TabIndex = 0
        Me.lblMillPocket_30.Text = "Override Slot Feedrate"
        '
        'OverrideMaxSlotDepth
        '
        Me.OverrideMaxSlotDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverrideMaxSlotDepth.DisplayMember = "No"
        Me.OverrideMaxSlotDepth.FormattingEnabled = True
        Me.OverrideMaxSlotDepth.Items.AddRange(New Object() {"Yes", "No"})
        Me.OverrideMaxSlotDepth.Location = New System.Drawing.Point(165, 58)
        Me.OverrideMaxSlotDepth.Name = "OverrideMaxSlotDepth"
        Me.OverrideMaxSlotDepth.Size = New System.Drawing.Size(568, 21)
        Me.OverrideMaxSlotDepth.TabIndex = 0
        Me.OverrideMaxSlotDepth.TabStop = False
        Me.OverrideMaxSlotDepth.Tag = "String"
        Me.OverrideMaxSlotDepth.Text = "No"
        '
        'lblMillPocket_29
        '
        Me.lblMillPocket_29.AutoSize = True
        Me.lblMillPocket_29.Location = New System.Drawing.Point(11, 61)
        Me.lblMillPocket_29.Name = "lblMillPocket_29"
        Me.lblMillPocket_29.Size = New System.Drawing.Size(123, 13)
        Me.lblMillPocket_29.TabIndex = 0
        Me.lblMillPocket_29.Text = "Override Max Slot Depth"
        '
        'Side_mill_Stepover
        '
        Me.Side_mill_Stepover.Location = New System.Drawing.Point(165, 189)
        Me.Side_mill_Stepover.Name = "Side_mill_Stepover"
        Me.Side_mill_Stepover.Size = New System.Drawing.Size(79, 20)
        Me.Side_mill_Stepover.TabIndex = 47
        Me.Side_mill_Stepover.TabStop = False
        Me.Side_mill_Stepover.Tag = "Real"
        Me.Side_mill_Stepover.Text = "0.15"
        '
        'lblMillPocket_16
        '
        Me.lblMillPocket_16.AutoSize = True
        Me.lblMillPocket_16.ForeColor = System.Drawing.Color.Black
        Me.lblMillPocket_16.Location = New System.Drawing.Point(11, 192)
        Me.lblMillPocket_16.Name = "lblMillPocket_16"
        Me.lblMillPocket_16.Size = New System.Drawing.Size(141, 13)
        Me.lblMillPocket_16.TabIndex = 0
        Me.lblMillPocket_16.Tag = ""
        Me.lblMillPocket_16.Text = "Side-Mill Step Over, % Diam."
        Me.lblMillPocket_16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Slot_Feedrate_PM
        '
        Me.Slot_Feedrate_PM.Location = New System.Drawing.Point(165, 138)
        Me.Slot_Feedrate_PM.Name = "Slot_Feedrate_PM"
        Me.Slot_Feedrate_PM.Size = New System.Drawing.Size(57, 20)
        Me.Slot_Feedrate_PM.TabIndex = 44
        Me.Slot_Feedrate_PM.TabStop = False
        Me.Slot_Feedrate_PM.Tag = "Real"
        Me.Slot_Feedrate_PM.Text = "45.0"
        '
        'lblMillPocket_18
        '
        Me.lblMillPocket_18.AutoSize = True
        Me.lblMillPocket_18.ForeColor = System.Drawing.Color.Black
        Me.lblMillPocket_18.Location = New System.Drawing.Point(11, 139)
        Me.lblMillPocket_18.Name = "lblMillPocket_18"
        Me.lblMillPocket_18.Size = New System.Drawing.Size(112, 13)
        Me.lblMillPocket_18.TabIndex = 0
        Me.lblMillPocket_18.Text = "Slot Feedrate PM, PT "
        Me.lblMillPocket_18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Slot_Depth_of_Cut
        '
        Me.Slot_Depth_of_Cut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Slot_Depth_of_Cut.Location = New System.Drawing.Point(165, 85)
        Me.Slot_Depth_of_Cut.Name = "Slot_Depth_of_Cut"
        Me.Slot_Depth_of_Cut.Size = New System.Drawing.Size(568, 20)
        Me.Slot_Depth_of_Cut.TabIndex = 42
        Me.Slot_Depth_of_Cut.TabStop = False
        Me.Slot_Depth_of_Cut.Tag = "Real"
        Me.Slot_Depth_of_Cut.Text = "0.1666667"
        '
        'lblMillPocket_17
        '
        Me.lblMillPocket_17.AutoSize = True
        Me.lblMillPocket_17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMillPocket_17.ForeColor = System.Drawing.Color.Black
        Me.lblMillPocket_17.Location = New System.Drawing.Point(11, 88)
        Me.lblMillPocket_17.Name = "lblMillPocket_17"
        Me.lblMillPocket_17.Size = New System.Drawing.Size(138, 13)
        Me.lblMillPocket_17.TabIndex = 0
        Me.lblMillPocket_17.Text = "Max Slot Incremental Depth"
        Me.lblMillPocket_17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Override_Ramp
        '
        Me.Override_Ramp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Override_Ramp.FormattingEnabled = True
        Me.Override_Ramp.Items.AddRange(New Object() {"Yes", "No"})
        Me.Override_Ramp.Location = New System.Drawing.Point(155, 215)
        Me.Override_Ramp.Name = "Override_Ramp"
        Me.Override_Ramp.Size = New System.Drawing.Size(578, 21)
        Me.Override_Ramp.TabIndex = 0
        Me.Override_Ramp.TabStop = False
        Me.Override_Ramp.Tag = "String"
        Me.Override_Ramp.Text = "No"
        '
        'SideMillStepOver_Override
        '
        Me.SideMillStepOver_Override.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SideMillStepOver_Override.FormattingEnabled = True
        Me.SideMillStepOver_Override.Items.AddRange(New Object() {"Yes", "No"})
        Me.SideMillStepOver_Override.Location = New System.Drawing.Point(155, 162)
        Me.SideMillStepOver_Override.Name = "SideMillStepOver_Override"
        Me.SideMillStepOver_Override.Size = New System.Drawing.Size(578, 21)
        Me.SideMillStepOver_Override.TabIndex = 0
        Me.SideMillStepOver_Override.TabStop = False
        Me.SideMillStepOver_Override.Tag = "String"
        Me.SideMillStepOver_Override.Text = "No"
        '
        'SideMillOnly
        '
        Me.SideMillOnly.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SideMillOnly.FormattingEnabled = True
        Me.SideMillOnly.Items.AddRange(New Object() {""})
        Me.SideMillOnly.Location = New System.Drawing.Point(155, 32)
        Me.SideMillOnly.Name = "SideMillOnly"
        Me.SideMillOnly.Size = New System.Drawing.Size(578, 21)
        Me.SideMillOnly.TabIndex = 0
        Me.SideMillOnly.TabStop = False
        Me.SideMillOnly.Tag = "String"
        Me.SideMillOnly.Text = "Yes"
        '
        'lblMillPocket_19
        '
        Me.lblMillPocket_19.AutoSize = True
        Me.lblMillPocket_19.Location = New System.Drawing.Point(11, 218)
        Me.lblMillPocket_19.Name = "lblMillPocket_19"
        Me.lblMillPocket_19.Size = New System.Drawing.Size(134, 13)
        Me.lblMillPocket_19.TabIndex = 0
        Me.lblMillPocket_19.Tag = "String"
        Me.lblMillPocket_19.Text = "Override Ramp RPM, SPM"
        Me.lblMillPocket_19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_15
        '
        Me.lblMillPocket_15.AutoSize = True
        Me.lblMillPocket_15.Location = New System.Drawing.Point(11, 165)
        Me.lblMillPocket_15.Name = "lblMillPocket_15"
        Me.lblMillPocket_15.Size = New System.Drawing.Size(140, 13)
        Me.lblMillPocket_15.TabIndex = 0
        Me.lblMillPocket_15.Text = "Override Side-Mill Step Over"
        Me.lblMillPocket_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_14
        '
        Me.lblMillPocket_14.AutoSize = True
        Me.lblMillPocket_14.Location = New System.Drawing.Point(11, 35)
        Me.lblMillPocket_14.Name = "lblMillPocket_14"
        Me.lblMillPocket_14.Size = New System.Drawing.Size(70, 13)
        Me.lblMillPocket_14.TabIndex = 0
        Me.lblMillPocket_14.Text = "Side-Mill Only"
        Me.lblMillPocket_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImageToolTip.SetToolTip(Me.lblMillPocket_14, "RenroRa uses Side-MIll Only parameter to ...")
        '
        'btnMillPocket_10
        '
        Me.btnMillPocket_10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_10.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_10.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_10.Location = New System.Drawing.Point(-2, 0)
        Me.btnMillPocket_10.Name = "btnMillPocket_10"
        Me.btnMillPocket_10.Size = New System.Drawing.Size(747, 23)
        Me.btnMillPocket_10.TabIndex = 0
        Me.btnMillPocket_10.TabStop = False
        Me.btnMillPocket_10.Tag = "Expanded"
        Me.btnMillPocket_10.Text = " Override Strategy"
        Me.btnMillPocket_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_10.UseVisualStyleBackColor = False
        '
        'boxMillPocket_6
        '
        Me.boxMillPocket_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_6.Controls.Add(Me.pnlClimbConventional_Image)
        Me.boxMillPocket_6.Controls.Add(Me.boxMillPocket_6_size)
        Me.boxMillPocket_6.Controls.Add(Me.btnMillPocket_9)
        Me.boxMillPocket_6.Controls.Add(Me.High_Feedrate_PT)
        Me.boxMillPocket_6.Controls.Add(Me.High_Feedrate_PM)
        Me.boxMillPocket_6.Controls.Add(Me.Label7)
        Me.boxMillPocket_6.Controls.Add(Me.Smoothing_Radius)
        Me.boxMillPocket_6.Controls.Add(Me.Label6)
        Me.boxMillPocket_6.Controls.Add(Me.Stepover_PCT)
        Me.boxMillPocket_6.Controls.Add(Me.Stepover)
        Me.boxMillPocket_6.Controls.Add(Me.Toolpath_CCW)
        Me.boxMillPocket_6.Controls.Add(Me.lblMillPocket_13)
        Me.boxMillPocket_6.Controls.Add(Me.lblMillPocket_12)
        Me.boxMillPocket_6.Controls.Add(Me.lblMillPocket_11)
        Me.boxMillPocket_6.Controls.Add(Me.lblMillPocket_10)
        Me.boxMillPocket_6.Location = New System.Drawing.Point(6, 6)
        Me.boxMillPocket_6.Name = "boxMillPocket_6"
        Me.boxMillPocket_6.Size = New System.Drawing.Size(743, 136)
        Me.boxMillPocket_6.TabIndex = 0
        Me.boxMillPocket_6.TabStop = False
        '
        'pnlClimbConventional_Image
        '
        Me.pnlClimbConventional_Image.Controls.Add(Me.PictureBox_Conventional)
        Me.pnlClimbConventional_Image.Controls.Add(Me.PictureBox_Climb)
        Me.pnlClimbConventional_Image.Location = New System.Drawing.Point(193, 61)
        Me.pnlClimbConventional_Image.Name = "pnlClimbConventional_Image"
        Me.pnlClimbConventional_Image.Size = New System.Drawing.Size(109, 59)
        Me.pnlClimbConventional_Image.TabIndex = 16
        Me.pnlClimbConventional_Image.Visible = False
        '
        'PictureBox_Conventional
        '
        Me.PictureBox_Conventional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Conventional.Image = My.Resources.Resources.Conventional
        Me.PictureBox_Conventional.Location = New System.Drawing.Point(62, 18)
        Me.PictureBox_Conventional.Name = "PictureBox_Conventional"
        Me.PictureBox_Conventional.Size = New System.Drawing.Size(51, 26)
        Me.PictureBox_Conventional.TabIndex = 1
        Me.PictureBox_Conventional.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.PictureBox_Conventional, "Conventional")
        '
        'PictureBox_Climb
        '
        Me.PictureBox_Climb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Climb.Image = My.Resources.Resources.Climb
        Me.PictureBox_Climb.Location = New System.Drawing.Point(24, 21)
        Me.PictureBox_Climb.Name = "PictureBox_Climb"
        Me.PictureBox_Climb.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox_Climb.TabIndex = 0
        Me.PictureBox_Climb.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.PictureBox_Climb, "Climb")
        '
        'boxMillPocket_6_size
        '
        Me.boxMillPocket_6_size.AutoSize = True
        Me.boxMillPocket_6_size.Location = New System.Drawing.Point(15, 122)
        Me.boxMillPocket_6_size.Name = "boxMillPocket_6_size"
        Me.boxMillPocket_6_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_6_size.TabIndex = 0
        Me.boxMillPocket_6_size.Text = "136"
        Me.boxMillPocket_6_size.Visible = False
        '
        'btnMillPocket_9
        '
        Me.btnMillPocket_9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_9.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_9.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_9.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_9.Name = "btnMillPocket_9"
        Me.btnMillPocket_9.Size = New System.Drawing.Size(743, 23)
        Me.btnMillPocket_9.TabIndex = 0
        Me.btnMillPocket_9.TabStop = False
        Me.btnMillPocket_9.Tag = "Expanded"
        Me.btnMillPocket_9.Text = " Cutting Strategy"
        Me.btnMillPocket_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_9.UseVisualStyleBackColor = False
        '
        'High_Feedrate_PT
        '
        Me.High_Feedrate_PT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.High_Feedrate_PT.Location = New System.Drawing.Point(665, 104)
        Me.High_Feedrate_PT.Name = "High_Feedrate_PT"
        Me.High_Feedrate_PT.Size = New System.Drawing.Size(57, 20)
        Me.High_Feedrate_PT.TabIndex = 16
        Me.High_Feedrate_PT.TabStop = False
        Me.High_Feedrate_PT.Tag = "Real"
        Me.High_Feedrate_PT.Text = "0"
        Me.High_Feedrate_PT.Visible = False
        '
        'High_Feedrate_PM
        '
        Me.High_Feedrate_PM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.High_Feedrate_PM.Location = New System.Drawing.Point(155, 104)
        Me.High_Feedrate_PM.Name = "High_Feedrate_PM"
        Me.High_Feedrate_PM.Size = New System.Drawing.Size(57, 20)
        Me.High_Feedrate_PM.TabIndex = 15
        Me.High_Feedrate_PM.TabStop = False
        Me.High_Feedrate_PM.Tag = "Real"
        Me.High_Feedrate_PM.Text = "500"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(722, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "%"
        '
        'Smoothing_Radius
        '
        Me.Smoothing_Radius.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Smoothing_Radius.Location = New System.Drawing.Point(155, 78)
        Me.Smoothing_Radius.Name = "Smoothing_Radius"
        Me.Smoothing_Radius.Size = New System.Drawing.Size(566, 20)
        Me.Smoothing_Radius.TabIndex = 14
        Me.Smoothing_Radius.TabStop = False
        Me.Smoothing_Radius.Tag = "Real"
        Me.Smoothing_Radius.Text = ".225"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(722, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "%"
        '
        'Stepover_PCT
        '
        Me.Stepover_PCT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Stepover_PCT.Location = New System.Drawing.Point(667, 55)
        Me.Stepover_PCT.Name = "Stepover_PCT"
        Me.Stepover_PCT.Size = New System.Drawing.Size(55, 20)
        Me.Stepover_PCT.TabIndex = 13
        Me.Stepover_PCT.TabStop = False
        Me.Stepover_PCT.Tag = "Real"
        Me.Stepover_PCT.Text = "0"
        '
        'Stepover
        '
        Me.Stepover.Location = New System.Drawing.Point(155, 55)
        Me.Stepover.Name = "Stepover"
        Me.Stepover.Size = New System.Drawing.Size(55, 20)
        Me.Stepover.TabIndex = 12
        Me.Stepover.TabStop = False
        Me.Stepover.Tag = "Real"
        Me.Stepover.Text = ".15"
        '
        'Toolpath_CCW
        '
        Me.Toolpath_CCW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Toolpath_CCW.FormattingEnabled = True
        Me.Toolpath_CCW.ItemHeight = 13
        Me.Toolpath_CCW.Location = New System.Drawing.Point(155, 32)
        Me.Toolpath_CCW.Name = "Toolpath_CCW"
        Me.Toolpath_CCW.Size = New System.Drawing.Size(574, 21)
        Me.Toolpath_CCW.TabIndex = 0
        Me.Toolpath_CCW.TabStop = False
        Me.Toolpath_CCW.Tag = "String"
        Me.Toolpath_CCW.Text = "Climb"
        '
        'lblMillPocket_13
        '
        Me.lblMillPocket_13.AutoSize = True
        Me.lblMillPocket_13.Location = New System.Drawing.Point(15, 107)
        Me.lblMillPocket_13.Name = "lblMillPocket_13"
        Me.lblMillPocket_13.Size = New System.Drawing.Size(117, 13)
        Me.lblMillPocket_13.TabIndex = 0
        Me.lblMillPocket_13.Text = "Transition Feedrate PM"
        Me.lblMillPocket_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_12
        '
        Me.lblMillPocket_12.AutoSize = True
        Me.lblMillPocket_12.Location = New System.Drawing.Point(15, 85)
        Me.lblMillPocket_12.Name = "lblMillPocket_12"
        Me.lblMillPocket_12.Size = New System.Drawing.Size(71, 13)
        Me.lblMillPocket_12.TabIndex = 0
        Me.lblMillPocket_12.Text = "Radius % Min"
        Me.lblMillPocket_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_11
        '
        Me.lblMillPocket_11.AutoSize = True
        Me.lblMillPocket_11.Location = New System.Drawing.Point(15, 58)
        Me.lblMillPocket_11.Name = "lblMillPocket_11"
        Me.lblMillPocket_11.Size = New System.Drawing.Size(126, 13)
        Me.lblMillPocket_11.TabIndex = 0
        Me.lblMillPocket_11.Text = "Step Over, % of Diameter"
        Me.lblMillPocket_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_10
        '
        Me.lblMillPocket_10.AutoSize = True
        Me.lblMillPocket_10.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_10.Name = "lblMillPocket_10"
        Me.lblMillPocket_10.Size = New System.Drawing.Size(82, 13)
        Me.lblMillPocket_10.TabIndex = 0
        Me.lblMillPocket_10.Text = "Cutting Strategy"
        Me.lblMillPocket_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_Limits
        '
        Me.tab_Limits.AutoScroll = True
        Me.tab_Limits.Controls.Add(Me.boxStockAutomation)
        Me.tab_Limits.Controls.Add(Me.boxToolPathBoundary)
        Me.tab_Limits.Controls.Add(Me.boxIslandFeatures)
        Me.tab_Limits.Controls.Add(Me.boxMillPocket_11)
        Me.tab_Limits.Location = New System.Drawing.Point(23, 4)
        Me.tab_Limits.Name = "tab_Limits"
        Me.tab_Limits.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_Limits.Size = New System.Drawing.Size(749, 882)
        Me.tab_Limits.TabIndex = 2
        Me.tab_Limits.Text = "Limits"
        Me.tab_Limits.UseVisualStyleBackColor = True
        '
        'boxStockAutomation
        '
        Me.boxStockAutomation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxStockAutomation.Controls.Add(Me.lbxPreviousOperations_ID)
        Me.boxStockAutomation.Controls.Add(Me.boxStockAutomation_size)
        Me.boxStockAutomation.Controls.Add(Me.lblPreviousOperations)
        Me.boxStockAutomation.Controls.Add(Me.lbxPreviousOperations)
        Me.boxStockAutomation.Controls.Add(Me.lblAllPreviousOperations)
        Me.boxStockAutomation.Controls.Add(Me.tboxAllPreviousOperations)
        Me.boxStockAutomation.Controls.Add(Me.cbxAllPreviousOperations)
        Me.boxStockAutomation.Controls.Add(Me.lblStockAutomation)
        Me.boxStockAutomation.Controls.Add(Me.tboxStockAutomation)
        Me.boxStockAutomation.Controls.Add(Me.cbxStockAutomation)
        Me.boxStockAutomation.Controls.Add(Me.btnStockAutomation)
        Me.boxStockAutomation.Location = New System.Drawing.Point(9, 361)
        Me.boxStockAutomation.Name = "boxStockAutomation"
        Me.boxStockAutomation.Size = New System.Drawing.Size(743, 268)
        Me.boxStockAutomation.TabIndex = 3
        Me.boxStockAutomation.TabStop = False
        '
        'lbxPreviousOperations_ID
        '
        Me.lbxPreviousOperations_ID.FormattingEnabled = True
        Me.lbxPreviousOperations_ID.Location = New System.Drawing.Point(195, 204)
        Me.lbxPreviousOperations_ID.Name = "lbxPreviousOperations_ID"
        Me.lbxPreviousOperations_ID.Size = New System.Drawing.Size(120, 56)
        Me.lbxPreviousOperations_ID.TabIndex = 0
        Me.lbxPreviousOperations_ID.TabStop = False
        Me.lbxPreviousOperations_ID.Tag = "Operation_ID"
        Me.lbxPreviousOperations_ID.Visible = False
        '
        'boxStockAutomation_size
        '
        Me.boxStockAutomation_size.AutoSize = True
        Me.boxStockAutomation_size.Location = New System.Drawing.Point(25, 195)
        Me.boxStockAutomation_size.Name = "boxStockAutomation_size"
        Me.boxStockAutomation_size.Size = New System.Drawing.Size(25, 13)
        Me.boxStockAutomation_size.TabIndex = 0
        Me.boxStockAutomation_size.Text = "240"
        Me.boxStockAutomation_size.Visible = False
        '
        'lblPreviousOperations
        '
        Me.lblPreviousOperations.AutoSize = True
        Me.lblPreviousOperations.Location = New System.Drawing.Point(22, 139)
        Me.lblPreviousOperations.Name = "lblPreviousOperations"
        Me.lblPreviousOperations.Size = New System.Drawing.Size(105, 13)
        Me.lblPreviousOperations.TabIndex = 0
        Me.lblPreviousOperations.Text = " Previous Operations"
        Me.lblPreviousOperations.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPreviousOperations.Visible = False
        '
        'lbxPreviousOperations
        '
        Me.lbxPreviousOperations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxPreviousOperations.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbxPreviousOperations.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbxPreviousOperations.ColumnWidth = 100
        Me.lbxPreviousOperations.FormattingEnabled = True
        Me.lbxPreviousOperations.Location = New System.Drawing.Point(195, 107)
        Me.lbxPreviousOperations.MultiColumn = True
        Me.lbxPreviousOperations.Name = "lbxPreviousOperations"
        Me.lbxPreviousOperations.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxPreviousOperations.Size = New System.Drawing.Size(527, 91)
        Me.lbxPreviousOperations.TabIndex = 0
        Me.lbxPreviousOperations.TabStop = False
        Me.lbxPreviousOperations.Tag = "Operation"
        Me.lbxPreviousOperations.Visible = False
        '
        'lblAllPreviousOperations
        '
        Me.lblAllPreviousOperations.AutoSize = True
        Me.lblAllPreviousOperations.Location = New System.Drawing.Point(22, 65)
        Me.lblAllPreviousOperations.Name = "lblAllPreviousOperations"
        Me.lblAllPreviousOperations.Size = New System.Drawing.Size(119, 13)
        Me.lblAllPreviousOperations.TabIndex = 0
        Me.lblAllPreviousOperations.Text = " All Previous Operations"
        Me.lblAllPreviousOperations.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAllPreviousOperations.Visible = False
        '
        'tboxAllPreviousOperations
        '
        Me.tboxAllPreviousOperations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxAllPreviousOperations.Location = New System.Drawing.Point(335, 69)
        Me.tboxAllPreviousOperations.Name = "tboxAllPreviousOperations"
        Me.tboxAllPreviousOperations.ReadOnly = True
        Me.tboxAllPreviousOperations.Size = New System.Drawing.Size(218, 20)
        Me.tboxAllPreviousOperations.TabIndex = 0
        Me.tboxAllPreviousOperations.TabStop = False
        Me.tboxAllPreviousOperations.Tag = "String"
        Me.tboxAllPreviousOperations.Text = "On top"
        '
        'cbxAllPreviousOperations
        '
        Me.cbxAllPreviousOperations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxAllPreviousOperations.FormattingEnabled = True
        Me.cbxAllPreviousOperations.Items.AddRange(New Object() {"No", "Yes"})
        Me.cbxAllPreviousOperations.Location = New System.Drawing.Point(152, 65)
        Me.cbxAllPreviousOperations.Name = "cbxAllPreviousOperations"
        Me.cbxAllPreviousOperations.Size = New System.Drawing.Size(585, 21)
        Me.cbxAllPreviousOperations.TabIndex = 0
        Me.cbxAllPreviousOperations.TabStop = False
        Me.cbxAllPreviousOperations.Tag = "String"
        Me.cbxAllPreviousOperations.Text = "No"
        Me.cbxAllPreviousOperations.Visible = False
        '
        'lblStockAutomation
        '
        Me.lblStockAutomation.AutoSize = True
        Me.lblStockAutomation.Location = New System.Drawing.Point(22, 46)
        Me.lblStockAutomation.Name = "lblStockAutomation"
        Me.lblStockAutomation.Size = New System.Drawing.Size(60, 13)
        Me.lblStockAutomation.TabIndex = 0
        Me.lblStockAutomation.Text = "Automation"
        Me.lblStockAutomation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tboxStockAutomation
        '
        Me.tboxStockAutomation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxStockAutomation.BackColor = System.Drawing.SystemColors.Window
        Me.tboxStockAutomation.Location = New System.Drawing.Point(299, 43)
        Me.tboxStockAutomation.Name = "tboxStockAutomation"
        Me.tboxStockAutomation.ReadOnly = True
        Me.tboxStockAutomation.Size = New System.Drawing.Size(218, 20)
        Me.tboxStockAutomation.TabIndex = 0
        Me.tboxStockAutomation.TabStop = False
        Me.tboxStockAutomation.Tag = "String"
        Me.tboxStockAutomation.Text = "On top"
        '
        'cbxStockAutomation
        '
        Me.cbxStockAutomation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxStockAutomation.FormattingEnabled = True
        Me.cbxStockAutomation.Items.AddRange(New Object() {"No", "Yes"})
        Me.cbxStockAutomation.Location = New System.Drawing.Point(152, 38)
        Me.cbxStockAutomation.Name = "cbxStockAutomation"
        Me.cbxStockAutomation.Size = New System.Drawing.Size(585, 21)
        Me.cbxStockAutomation.TabIndex = 0
        Me.cbxStockAutomation.TabStop = False
        Me.cbxStockAutomation.Tag = "String"
        Me.cbxStockAutomation.Text = "No"
        '
        'btnStockAutomation
        '
        Me.btnStockAutomation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStockAutomation.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnStockAutomation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockAutomation.Image = My.Resources.Resources.Down_Arrow
        Me.btnStockAutomation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStockAutomation.Location = New System.Drawing.Point(3, 9)
        Me.btnStockAutomation.Name = "btnStockAutomation"
        Me.btnStockAutomation.Size = New System.Drawing.Size(740, 23)
        Me.btnStockAutomation.TabIndex = 0
        Me.btnStockAutomation.TabStop = False
        Me.btnStockAutomation.Tag = "Expanded"
        Me.btnStockAutomation.Text = " Stock Automation"
        Me.btnStockAutomation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStockAutomation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStockAutomation.UseVisualStyleBackColor = False
        '
        'boxToolPathBoundary
        '
        Me.boxToolPathBoundary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxToolPathBoundary.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxToolPathBoundary.Controls.Add(Me.tboxToolPathBoundary)
        Me.boxToolPathBoundary.Controls.Add(Me.txtProfileOffset)
        Me.boxToolPathBoundary.Controls.Add(Me.lblProfileOffset)
        Me.boxToolPathBoundary.Controls.Add(Me.btnBoundaryFeature)
        Me.boxToolPathBoundary.Controls.Add(Me.cbxToolPathBoundary)
        Me.boxToolPathBoundary.Controls.Add(Me.lblBoundaryContour)
        Me.boxToolPathBoundary.Controls.Add(Me.txtBoundaryFeature)
        Me.boxToolPathBoundary.Controls.Add(Me.lblBoundaryFeature)
        Me.boxToolPathBoundary.Controls.Add(Me.btnToolPathBoundary)
        Me.boxToolPathBoundary.Controls.Add(Me.boxToolPathBoundary_size)
        Me.boxToolPathBoundary.Location = New System.Drawing.Point(6, 96)
        Me.boxToolPathBoundary.Name = "boxToolPathBoundary"
        Me.boxToolPathBoundary.Size = New System.Drawing.Size(746, 108)
        Me.boxToolPathBoundary.TabIndex = 2
        Me.boxToolPathBoundary.TabStop = False
        '
        'tboxToolPathBoundary
        '
        Me.tboxToolPathBoundary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tboxToolPathBoundary.Location = New System.Drawing.Point(299, 32)
        Me.tboxToolPathBoundary.Name = "tboxToolPathBoundary"
        Me.tboxToolPathBoundary.ReadOnly = True
        Me.tboxToolPathBoundary.Size = New System.Drawing.Size(218, 20)
        Me.tboxToolPathBoundary.TabIndex = 0
        Me.tboxToolPathBoundary.TabStop = False
        Me.tboxToolPathBoundary.Tag = "String"
        Me.tboxToolPathBoundary.Text = "On top"
        '
        'txtProfileOffset
        '
        Me.txtProfileOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProfileOffset.Location = New System.Drawing.Point(155, 81)
        Me.txtProfileOffset.Name = "txtProfileOffset"
        Me.txtProfileOffset.Size = New System.Drawing.Size(585, 20)
        Me.txtProfileOffset.TabIndex = 42
        Me.txtProfileOffset.TabStop = False
        Me.txtProfileOffset.Tag = "Real"
        Me.txtProfileOffset.Text = "50.0"
        Me.txtProfileOffset.Visible = False
        '
        'lblProfileOffset
        '
        Me.lblProfileOffset.AutoSize = True
        Me.lblProfileOffset.Location = New System.Drawing.Point(15, 81)
        Me.lblProfileOffset.Name = "lblProfileOffset"
        Me.lblProfileOffset.Size = New System.Drawing.Size(78, 13)
        Me.lblProfileOffset.TabIndex = 0
        Me.lblProfileOffset.Text = "Profile Offset %"
        Me.lblProfileOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBoundaryFeature
        '
        Me.btnBoundaryFeature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBoundaryFeature.Image = My.Resources.Resources.SelectArrow
        Me.btnBoundaryFeature.Location = New System.Drawing.Point(709, 55)
        Me.btnBoundaryFeature.Name = "btnBoundaryFeature"
        Me.btnBoundaryFeature.Size = New System.Drawing.Size(31, 20)
        Me.btnBoundaryFeature.TabIndex = 0
        Me.btnBoundaryFeature.TabStop = False
        Me.btnBoundaryFeature.UseVisualStyleBackColor = True
        Me.btnBoundaryFeature.Visible = False
        '
        'cbxToolPathBoundary
        '
        Me.cbxToolPathBoundary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxToolPathBoundary.FormattingEnabled = True
        Me.cbxToolPathBoundary.Items.AddRange(New Object() {"None", "Cavity Only", "Feature"})
        Me.cbxToolPathBoundary.Location = New System.Drawing.Point(155, 32)
        Me.cbxToolPathBoundary.Name = "cbxToolPathBoundary"
        Me.cbxToolPathBoundary.Size = New System.Drawing.Size(585, 21)
        Me.cbxToolPathBoundary.TabIndex = 0
        Me.cbxToolPathBoundary.TabStop = False
        Me.cbxToolPathBoundary.Tag = "String"
        Me.cbxToolPathBoundary.Text = "None"
        '
        'lblBoundaryContour
        '
        Me.lblBoundaryContour.AutoSize = True
        Me.lblBoundaryContour.Location = New System.Drawing.Point(15, 35)
        Me.lblBoundaryContour.Name = "lblBoundaryContour"
        Me.lblBoundaryContour.Size = New System.Drawing.Size(92, 13)
        Me.lblBoundaryContour.TabIndex = 0
        Me.lblBoundaryContour.Text = "Boundary Contour"
        Me.lblBoundaryContour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBoundaryFeature
        '
        Me.txtBoundaryFeature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBoundaryFeature.Location = New System.Drawing.Point(165, 55)
        Me.txtBoundaryFeature.Name = "txtBoundaryFeature"
        Me.txtBoundaryFeature.Size = New System.Drawing.Size(538, 20)
        Me.txtBoundaryFeature.TabIndex = 41
        Me.txtBoundaryFeature.TabStop = False
        Me.txtBoundaryFeature.Tag = "String"
        Me.txtBoundaryFeature.Visible = False
        '
        'lblBoundaryFeature
        '
        Me.lblBoundaryFeature.AutoSize = True
        Me.lblBoundaryFeature.Location = New System.Drawing.Point(15, 58)
        Me.lblBoundaryFeature.Name = "lblBoundaryFeature"
        Me.lblBoundaryFeature.Size = New System.Drawing.Size(91, 13)
        Me.lblBoundaryFeature.TabIndex = 0
        Me.lblBoundaryFeature.Text = "Boundary Feature"
        Me.lblBoundaryFeature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBoundaryFeature.Visible = False
        '
        'btnToolPathBoundary
        '
        Me.btnToolPathBoundary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnToolPathBoundary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToolPathBoundary.Image = My.Resources.Resources.Down_Arrow
        Me.btnToolPathBoundary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnToolPathBoundary.Location = New System.Drawing.Point(0, 0)
        Me.btnToolPathBoundary.Name = "btnToolPathBoundary"
        Me.btnToolPathBoundary.Size = New System.Drawing.Size(746, 23)
        Me.btnToolPathBoundary.TabIndex = 0
        Me.btnToolPathBoundary.TabStop = False
        Me.btnToolPathBoundary.Tag = "Expanded"
        Me.btnToolPathBoundary.Text = " Tool Path Boundary"
        Me.btnToolPathBoundary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnToolPathBoundary.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnToolPathBoundary.UseVisualStyleBackColor = True
        '
        'boxToolPathBoundary_size
        '
        Me.boxToolPathBoundary_size.AutoSize = True
        Me.boxToolPathBoundary_size.Location = New System.Drawing.Point(118, 81)
        Me.boxToolPathBoundary_size.Name = "boxToolPathBoundary_size"
        Me.boxToolPathBoundary_size.Size = New System.Drawing.Size(19, 13)
        Me.boxToolPathBoundary_size.TabIndex = 0
        Me.boxToolPathBoundary_size.Text = "85"
        Me.boxToolPathBoundary_size.Visible = False
        '
        'boxIslandFeatures
        '
        Me.boxIslandFeatures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxIslandFeatures.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxIslandFeatures.Controls.Add(Me.boxIslandFeatures_size)
        Me.boxIslandFeatures.Controls.Add(Me.lbxBoundaryIslandFeatures)
        Me.boxIslandFeatures.Controls.Add(Me.btnIslandFeatures)
        Me.boxIslandFeatures.Location = New System.Drawing.Point(6, 210)
        Me.boxIslandFeatures.Name = "boxIslandFeatures"
        Me.boxIslandFeatures.Size = New System.Drawing.Size(746, 150)
        Me.boxIslandFeatures.TabIndex = 0
        Me.boxIslandFeatures.TabStop = False
        Me.boxIslandFeatures.Visible = False
        '
        'boxIslandFeatures_size
        '
        Me.boxIslandFeatures_size.AutoSize = True
        Me.boxIslandFeatures_size.Location = New System.Drawing.Point(6, 132)
        Me.boxIslandFeatures_size.Name = "boxIslandFeatures_size"
        Me.boxIslandFeatures_size.Size = New System.Drawing.Size(25, 13)
        Me.boxIslandFeatures_size.TabIndex = 0
        Me.boxIslandFeatures_size.Text = "150"
        Me.boxIslandFeatures_size.Visible = False
        '
        'lbxBoundaryIslandFeatures
        '
        Me.lbxBoundaryIslandFeatures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxBoundaryIslandFeatures.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbxBoundaryIslandFeatures.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbxBoundaryIslandFeatures.ColumnWidth = 100
        Me.lbxBoundaryIslandFeatures.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lbxBoundaryIslandFeatures.FormattingEnabled = True
        Me.lbxBoundaryIslandFeatures.Location = New System.Drawing.Point(4, 28)
        Me.lbxBoundaryIslandFeatures.MultiColumn = True
        Me.lbxBoundaryIslandFeatures.Name = "lbxBoundaryIslandFeatures"
        Me.lbxBoundaryIslandFeatures.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxBoundaryIslandFeatures.Size = New System.Drawing.Size(736, 117)
        Me.lbxBoundaryIslandFeatures.TabIndex = 0
        Me.lbxBoundaryIslandFeatures.TabStop = False
        Me.lbxBoundaryIslandFeatures.Tag = "Island"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(132, 26)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.X_Cancel
        Me.DeleteToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'btnIslandFeatures
        '
        Me.btnIslandFeatures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIslandFeatures.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnIslandFeatures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIslandFeatures.Image = My.Resources.Resources.Down_Arrow
        Me.btnIslandFeatures.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIslandFeatures.Location = New System.Drawing.Point(0, 0)
        Me.btnIslandFeatures.Name = "btnIslandFeatures"
        Me.btnIslandFeatures.Size = New System.Drawing.Size(740, 23)
        Me.btnIslandFeatures.TabIndex = 0
        Me.btnIslandFeatures.TabStop = False
        Me.btnIslandFeatures.Tag = "Expanded"
        Me.btnIslandFeatures.Text = " Boundary Island Features"
        Me.btnIslandFeatures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIslandFeatures.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIslandFeatures.UseVisualStyleBackColor = False
        '
        'boxMillPocket_11
        '
        Me.boxMillPocket_11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_11.Controls.Add(Me.Button1)
        Me.boxMillPocket_11.Controls.Add(Me.btnMillPocket_19)
        Me.boxMillPocket_11.Controls.Add(Me.Bottom_Z_Limit)
        Me.boxMillPocket_11.Controls.Add(Me.Label2)
        Me.boxMillPocket_11.Controls.Add(Me.boxMillPocket_11_size)
        Me.boxMillPocket_11.Controls.Add(Me.Top_Z_Limit)
        Me.boxMillPocket_11.Controls.Add(Me.lblMillPocket_24)
        Me.boxMillPocket_11.Controls.Add(Me.btnMillPocket_14)
        Me.boxMillPocket_11.Location = New System.Drawing.Point(6, 6)
        Me.boxMillPocket_11.Name = "boxMillPocket_11"
        Me.boxMillPocket_11.Size = New System.Drawing.Size(746, 84)
        Me.boxMillPocket_11.TabIndex = 0
        Me.boxMillPocket_11.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = My.Resources.Resources.SelectArrow
        Me.Button1.Location = New System.Drawing.Point(709, 55)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnMillPocket_19
        '
        Me.btnMillPocket_19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_19.Image = My.Resources.Resources.SelectArrow
        Me.btnMillPocket_19.Location = New System.Drawing.Point(709, 33)
        Me.btnMillPocket_19.Name = "btnMillPocket_19"
        Me.btnMillPocket_19.Size = New System.Drawing.Size(31, 20)
        Me.btnMillPocket_19.TabIndex = 0
        Me.btnMillPocket_19.TabStop = False
        Me.btnMillPocket_19.UseVisualStyleBackColor = True
        '
        'Bottom_Z_Limit
        '
        Me.Bottom_Z_Limit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bottom_Z_Limit.Location = New System.Drawing.Point(155, 55)
        Me.Bottom_Z_Limit.Name = "Bottom_Z_Limit"
        Me.Bottom_Z_Limit.Size = New System.Drawing.Size(548, 20)
        Me.Bottom_Z_Limit.TabIndex = 39
        Me.Bottom_Z_Limit.TabStop = False
        Me.Bottom_Z_Limit.Tag = "Real"
        Me.Bottom_Z_Limit.Text = "0.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Bottom Z Limit"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'boxMillPocket_11_size
        '
        Me.boxMillPocket_11_size.AutoSize = True
        Me.boxMillPocket_11_size.Location = New System.Drawing.Point(95, 62)
        Me.boxMillPocket_11_size.Name = "boxMillPocket_11_size"
        Me.boxMillPocket_11_size.Size = New System.Drawing.Size(19, 13)
        Me.boxMillPocket_11_size.TabIndex = 0
        Me.boxMillPocket_11_size.Text = "84"
        Me.boxMillPocket_11_size.Visible = False
        '
        'Top_Z_Limit
        '
        Me.Top_Z_Limit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Top_Z_Limit.Location = New System.Drawing.Point(155, 32)
        Me.Top_Z_Limit.Name = "Top_Z_Limit"
        Me.Top_Z_Limit.Size = New System.Drawing.Size(548, 20)
        Me.Top_Z_Limit.TabIndex = 38
        Me.Top_Z_Limit.TabStop = False
        Me.Top_Z_Limit.Tag = "Real"
        Me.Top_Z_Limit.Text = "0.00000"
        '
        'lblMillPocket_24
        '
        Me.lblMillPocket_24.AutoSize = True
        Me.lblMillPocket_24.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_24.Name = "lblMillPocket_24"
        Me.lblMillPocket_24.Size = New System.Drawing.Size(60, 13)
        Me.lblMillPocket_24.TabIndex = 0
        Me.lblMillPocket_24.Text = "Top Z Limit"
        Me.lblMillPocket_24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMillPocket_14
        '
        Me.btnMillPocket_14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_14.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_14.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_14.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_14.Name = "btnMillPocket_14"
        Me.btnMillPocket_14.Size = New System.Drawing.Size(746, 23)
        Me.btnMillPocket_14.TabIndex = 0
        Me.btnMillPocket_14.TabStop = False
        Me.btnMillPocket_14.Tag = "Expanded"
        Me.btnMillPocket_14.Text = " Z Limit"
        Me.btnMillPocket_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_14.UseVisualStyleBackColor = False
        '
        'tabPocket_Links
        '
        Me.tabPocket_Links.AutoScroll = True
        Me.tabPocket_Links.BackColor = System.Drawing.Color.Transparent
        Me.tabPocket_Links.Controls.Add(Me.boxMillPocket_13)
        Me.tabPocket_Links.Controls.Add(Me.boxMillPocket_12)
        Me.tabPocket_Links.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPocket_Links.ImageIndex = 0
        Me.tabPocket_Links.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_Links.Margin = New System.Windows.Forms.Padding(0)
        Me.tabPocket_Links.Name = "tabPocket_Links"
        Me.tabPocket_Links.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPocket_Links.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_Links.TabIndex = 3
        Me.tabPocket_Links.Text = "Links"
        Me.tabPocket_Links.UseVisualStyleBackColor = True
        '
        'boxMillPocket_13
        '
        Me.boxMillPocket_13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_13.Controls.Add(Me.pnlRegionZLevel_Image)
        Me.boxMillPocket_13.Controls.Add(Me.boxMillPocket_13_size)
        Me.boxMillPocket_13.Controls.Add(Me.Machining_Priority)
        Me.boxMillPocket_13.Controls.Add(Me.lblMillPocket_28)
        Me.boxMillPocket_13.Controls.Add(Me.btnMillPocket_16)
        Me.boxMillPocket_13.Location = New System.Drawing.Point(6, 145)
        Me.boxMillPocket_13.Name = "boxMillPocket_13"
        Me.boxMillPocket_13.Size = New System.Drawing.Size(670, 128)
        Me.boxMillPocket_13.TabIndex = 0
        Me.boxMillPocket_13.TabStop = False
        '
        'pnlRegionZLevel_Image
        '
        Me.pnlRegionZLevel_Image.Controls.Add(Me.pbxRegion)
        Me.pnlRegionZLevel_Image.Controls.Add(Me.pbxZLevel)
        Me.pnlRegionZLevel_Image.Location = New System.Drawing.Point(155, 56)
        Me.pnlRegionZLevel_Image.Name = "pnlRegionZLevel_Image"
        Me.pnlRegionZLevel_Image.Size = New System.Drawing.Size(171, 51)
        Me.pnlRegionZLevel_Image.TabIndex = 0
        Me.pnlRegionZLevel_Image.Visible = False
        '
        'pbxRegion
        '
        Me.pbxRegion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxRegion.Image = My.Resources.Resources.Region_final
        Me.pbxRegion.Location = New System.Drawing.Point(4, 23)
        Me.pbxRegion.Name = "pbxRegion"
        Me.pbxRegion.Size = New System.Drawing.Size(83, 50)
        Me.pbxRegion.TabIndex = 0
        Me.pbxRegion.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.pbxRegion, "Region")
        '
        'pbxZLevel
        '
        Me.pbxZLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxZLevel.Image = My.Resources.Resources.Z_Level_final
        Me.pbxZLevel.Location = New System.Drawing.Point(93, 23)
        Me.pbxZLevel.Name = "pbxZLevel"
        Me.pbxZLevel.Size = New System.Drawing.Size(80, 50)
        Me.pbxZLevel.TabIndex = 1
        Me.pbxZLevel.TabStop = False
        Me.ImageToolTip.SetToolTip(Me.pbxZLevel, "Z Level")
        '
        'boxMillPocket_13_size
        '
        Me.boxMillPocket_13_size.AutoSize = True
        Me.boxMillPocket_13_size.Location = New System.Drawing.Point(18, 44)
        Me.boxMillPocket_13_size.Name = "boxMillPocket_13_size"
        Me.boxMillPocket_13_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_13_size.TabIndex = 0
        Me.boxMillPocket_13_size.Text = "128"
        Me.boxMillPocket_13_size.Visible = False
        '
        'Machining_Priority
        '
        Me.Machining_Priority.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Machining_Priority.FormattingEnabled = True
        Me.Machining_Priority.Location = New System.Drawing.Point(155, 29)
        Me.Machining_Priority.Name = "Machining_Priority"
        Me.Machining_Priority.Size = New System.Drawing.Size(495, 21)
        Me.Machining_Priority.TabIndex = 0
        Me.Machining_Priority.TabStop = False
        Me.Machining_Priority.Tag = "String"
        Me.Machining_Priority.Text = "Region "
        '
        'lblMillPocket_28
        '
        Me.lblMillPocket_28.AutoSize = True
        Me.lblMillPocket_28.Location = New System.Drawing.Point(15, 32)
        Me.lblMillPocket_28.Name = "lblMillPocket_28"
        Me.lblMillPocket_28.Size = New System.Drawing.Size(90, 13)
        Me.lblMillPocket_28.TabIndex = 0
        Me.lblMillPocket_28.Text = "Machining Priority"
        Me.lblMillPocket_28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMillPocket_16
        '
        Me.btnMillPocket_16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_16.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_16.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_16.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_16.Name = "btnMillPocket_16"
        Me.btnMillPocket_16.Size = New System.Drawing.Size(669, 23)
        Me.btnMillPocket_16.TabIndex = 0
        Me.btnMillPocket_16.TabStop = False
        Me.btnMillPocket_16.Tag = "Expanded"
        Me.btnMillPocket_16.Text = " Passes Order"
        Me.btnMillPocket_16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_16.UseVisualStyleBackColor = False
        '
        'boxMillPocket_12
        '
        Me.boxMillPocket_12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_12.Controls.Add(Me.CheckClearance)
        Me.boxMillPocket_12.Controls.Add(Me.Label9)
        Me.boxMillPocket_12.Controls.Add(Me.boxMillPocket_12_size)
        Me.boxMillPocket_12.Controls.Add(Me.btnMillPocket_17)
        Me.boxMillPocket_12.Controls.Add(Me.Reposition_Clearance)
        Me.boxMillPocket_12.Controls.Add(Me.Plunge_Clearance)
        Me.boxMillPocket_12.Controls.Add(Me.Rapid_Plane_Z)
        Me.boxMillPocket_12.Controls.Add(Me.lblMillPocket_27)
        Me.boxMillPocket_12.Controls.Add(Me.lblMillPocket_26)
        Me.boxMillPocket_12.Controls.Add(Me.lblMillPocket_25)
        Me.boxMillPocket_12.Controls.Add(Me.btnMillPocket_15)
        Me.boxMillPocket_12.Location = New System.Drawing.Point(6, 6)
        Me.boxMillPocket_12.Name = "boxMillPocket_12"
        Me.boxMillPocket_12.Size = New System.Drawing.Size(743, 133)
        Me.boxMillPocket_12.TabIndex = 0
        Me.boxMillPocket_12.TabStop = False
        '
        'CheckClearance
        '
        Me.CheckClearance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckClearance.Location = New System.Drawing.Point(155, 101)
        Me.CheckClearance.Name = "CheckClearance"
        Me.CheckClearance.Size = New System.Drawing.Size(572, 20)
        Me.CheckClearance.TabIndex = 46
        Me.CheckClearance.TabStop = False
        Me.CheckClearance.Tag = "Real"
        Me.CheckClearance.Text = "0.01"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Check Clearance"
        '
        'boxMillPocket_12_size
        '
        Me.boxMillPocket_12_size.AutoSize = True
        Me.boxMillPocket_12_size.Location = New System.Drawing.Point(97, 56)
        Me.boxMillPocket_12_size.Name = "boxMillPocket_12_size"
        Me.boxMillPocket_12_size.Size = New System.Drawing.Size(25, 13)
        Me.boxMillPocket_12_size.TabIndex = 0
        Me.boxMillPocket_12_size.Text = "133"
        Me.boxMillPocket_12_size.Visible = False
        '
        'btnMillPocket_17
        '
        Me.btnMillPocket_17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_17.Image = My.Resources.Resources.SelectArrow
        Me.btnMillPocket_17.Location = New System.Drawing.Point(699, 31)
        Me.btnMillPocket_17.Name = "btnMillPocket_17"
        Me.btnMillPocket_17.Size = New System.Drawing.Size(30, 20)
        Me.btnMillPocket_17.TabIndex = 0
        Me.btnMillPocket_17.TabStop = False
        Me.btnMillPocket_17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_17.UseVisualStyleBackColor = True
        '
        'Reposition_Clearance
        '
        Me.Reposition_Clearance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Reposition_Clearance.Location = New System.Drawing.Point(155, 78)
        Me.Reposition_Clearance.Name = "Reposition_Clearance"
        Me.Reposition_Clearance.Size = New System.Drawing.Size(574, 20)
        Me.Reposition_Clearance.TabIndex = 45
        Me.Reposition_Clearance.TabStop = False
        Me.Reposition_Clearance.Tag = "Real"
        Me.Reposition_Clearance.Text = "0.01"
        '
        'Plunge_Clearance
        '
        Me.Plunge_Clearance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Plunge_Clearance.Location = New System.Drawing.Point(155, 55)
        Me.Plunge_Clearance.Name = "Plunge_Clearance"
        Me.Plunge_Clearance.Size = New System.Drawing.Size(574, 20)
        Me.Plunge_Clearance.TabIndex = 44
        Me.Plunge_Clearance.TabStop = False
        Me.Plunge_Clearance.Tag = "Real"
        Me.Plunge_Clearance.Text = "0.10000"
        '
        'Rapid_Plane_Z
        '
        Me.Rapid_Plane_Z.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Rapid_Plane_Z.Location = New System.Drawing.Point(155, 32)
        Me.Rapid_Plane_Z.Name = "Rapid_Plane_Z"
        Me.Rapid_Plane_Z.Size = New System.Drawing.Size(538, 20)
        Me.Rapid_Plane_Z.TabIndex = 43
        Me.Rapid_Plane_Z.TabStop = False
        Me.Rapid_Plane_Z.Tag = "Real"
        Me.Rapid_Plane_Z.Text = "1.00000"
        '
        'lblMillPocket_27
        '
        Me.lblMillPocket_27.AutoSize = True
        Me.lblMillPocket_27.Location = New System.Drawing.Point(15, 80)
        Me.lblMillPocket_27.Name = "lblMillPocket_27"
        Me.lblMillPocket_27.Size = New System.Drawing.Size(81, 13)
        Me.lblMillPocket_27.TabIndex = 0
        Me.lblMillPocket_27.Text = "Floor Clearance"
        Me.lblMillPocket_27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_26
        '
        Me.lblMillPocket_26.AutoSize = True
        Me.lblMillPocket_26.Location = New System.Drawing.Point(15, 56)
        Me.lblMillPocket_26.Name = "lblMillPocket_26"
        Me.lblMillPocket_26.Size = New System.Drawing.Size(55, 13)
        Me.lblMillPocket_26.TabIndex = 0
        Me.lblMillPocket_26.Text = "Clearance"
        Me.lblMillPocket_26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMillPocket_25
        '
        Me.lblMillPocket_25.AutoSize = True
        Me.lblMillPocket_25.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_25.Name = "lblMillPocket_25"
        Me.lblMillPocket_25.Size = New System.Drawing.Size(74, 13)
        Me.lblMillPocket_25.TabIndex = 0
        Me.lblMillPocket_25.Text = "Full Clearance"
        Me.lblMillPocket_25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMillPocket_15
        '
        Me.btnMillPocket_15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMillPocket_15.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnMillPocket_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMillPocket_15.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_15.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_15.Name = "btnMillPocket_15"
        Me.btnMillPocket_15.Size = New System.Drawing.Size(742, 23)
        Me.btnMillPocket_15.TabIndex = 0
        Me.btnMillPocket_15.TabStop = False
        Me.btnMillPocket_15.Tag = "Expanded"
        Me.btnMillPocket_15.Text = " Clearances"
        Me.btnMillPocket_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMillPocket_15.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Link_Normal.jpg")
        Me.ImageList1.Images.SetKeyName(1, "Link_Highlight.jpg")
        '
        'boxMillPocket_5
        '
        Me.boxMillPocket_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxMillPocket_5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.boxMillPocket_5.Controls.Add(Me.FillerPanel)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_Help)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_OK)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_Cancel)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_Lightbulb)
        Me.boxMillPocket_5.Location = New System.Drawing.Point(0, 2)
        Me.boxMillPocket_5.Margin = New System.Windows.Forms.Padding(0)
        Me.boxMillPocket_5.Name = "boxMillPocket_5"
        Me.boxMillPocket_5.Size = New System.Drawing.Size(777, 36)
        Me.boxMillPocket_5.TabIndex = 0
        Me.boxMillPocket_5.TabStop = False
        '
        'FillerPanel
        '
        Me.FillerPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FillerPanel.BackColor = System.Drawing.SystemColors.Control
        Me.FillerPanel.Location = New System.Drawing.Point(389, 7)
        Me.FillerPanel.Name = "FillerPanel"
        Me.FillerPanel.Size = New System.Drawing.Size(213, 25)
        Me.FillerPanel.TabIndex = 8
        '
        'PictureBox_Help
        '
        Me.PictureBox_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Help.Image = My.Resources.Resources.HELP_final
        Me.PictureBox_Help.Location = New System.Drawing.Point(645, 10)
        Me.PictureBox_Help.Name = "PictureBox_Help"
        Me.PictureBox_Help.Size = New System.Drawing.Size(43, 22)
        Me.PictureBox_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Help.TabIndex = 7
        Me.PictureBox_Help.TabStop = False
        '
        'PictureBox_OK
        '
        Me.PictureBox_OK.Image = My.Resources.Resources.OK_final
        Me.PictureBox_OK.Location = New System.Drawing.Point(166, 10)
        Me.PictureBox_OK.Name = "PictureBox_OK"
        Me.PictureBox_OK.Size = New System.Drawing.Size(36, 20)
        Me.PictureBox_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_OK.TabIndex = 6
        Me.PictureBox_OK.TabStop = False
        '
        'PictureBox_Cancel
        '
        Me.PictureBox_Cancel.Image = My.Resources.Resources.CANCEL_final
        Me.PictureBox_Cancel.Location = New System.Drawing.Point(205, 7)
        Me.PictureBox_Cancel.Name = "PictureBox_Cancel"
        Me.PictureBox_Cancel.Size = New System.Drawing.Size(36, 25)
        Me.PictureBox_Cancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Cancel.TabIndex = 5
        Me.PictureBox_Cancel.TabStop = False
        '
        'PictureBox_Lightbulb
        '
        Me.PictureBox_Lightbulb.Image = My.Resources.Resources.OPEN
        Me.PictureBox_Lightbulb.Location = New System.Drawing.Point(246, 7)
        Me.PictureBox_Lightbulb.Name = "PictureBox_Lightbulb"
        Me.PictureBox_Lightbulb.Size = New System.Drawing.Size(39, 24)
        Me.PictureBox_Lightbulb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Lightbulb.TabIndex = 4
        Me.PictureBox_Lightbulb.TabStop = False
        '
        'TimerForRenroraCall
        '
        Me.TimerForRenroraCall.Interval = 1000
        '
        'ImageToolTip
        '
        Me.ImageToolTip.AutomaticDelay = 100
        Me.ImageToolTip.AutoPopDelay = 5000
        Me.ImageToolTip.InitialDelay = 100
        Me.ImageToolTip.ReshowDelay = 20
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 890)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(778, 22)
        Me.StatusStrip.TabIndex = 0
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Status
        '
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(0, 17)
        '
        'pnlTabStrip
        '
        Me.pnlTabStrip.Location = New System.Drawing.Point(12, 687)
        Me.pnlTabStrip.Name = "pnlTabStrip"
        Me.pnlTabStrip.Size = New System.Drawing.Size(200, 100)
        Me.pnlTabStrip.TabIndex = 4
        Me.pnlTabStrip.Visible = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ExpandAllToolStripMenuItem, Me.CollapseAllToolStripMenuItem, Me.ToolStripMenuItem4, Me.ResetAllToolStripMenuItem, Me.SystemDefaultAllToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(171, 246)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveToolStripMenuItem.Text = "Save..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem2.Text = "Print..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem3.Text = "---------------"
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExpandAllToolStripMenuItem.Text = "Expand All"
        '
        'CollapseAllToolStripMenuItem
        '
        Me.CollapseAllToolStripMenuItem.Name = "CollapseAllToolStripMenuItem"
        Me.CollapseAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CollapseAllToolStripMenuItem.Text = "Collapse All"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem4.Text = "---------------"
        '
        'ResetAllToolStripMenuItem
        '
        Me.ResetAllToolStripMenuItem.Name = "ResetAllToolStripMenuItem"
        Me.ResetAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ResetAllToolStripMenuItem.Text = "Reset All"
        '
        'SystemDefaultAllToolStripMenuItem
        '
        Me.SystemDefaultAllToolStripMenuItem.Name = "SystemDefaultAllToolStripMenuItem"
        Me.SystemDefaultAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SystemDefaultAllToolStripMenuItem.Text = "System Default All"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem5.Text = "---------------"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "Close"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'frm3AxisMillRough
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(778, 912)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlTabStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.boxMillPocket_5)
        Me.Controls.Add(Me.tabMillPocketing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm3AxisMillRough"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tabMillPocketing.ResumeLayout(False)
        Me.tabPocket_General.ResumeLayout(False)
        Me.boxWorkSetup.ResumeLayout(False)
        Me.boxWorkSetup.PerformLayout()
        Me.Progress_1.ResumeLayout(False)
        Me.boxMillPocket_4.ResumeLayout(False)
        Me.boxMillPocket_4.PerformLayout()
        Me.boxMillPocket_3.ResumeLayout(False)
        Me.boxMillPocket_3.PerformLayout()
        Me.boxMillPocket_2.ResumeLayout(False)
        Me.boxMillPocket_2.PerformLayout()
        Me.boxMillPocket_1.ResumeLayout(False)
        Me.boxMillPocket_1.PerformLayout()
        Me.tabPocket_Strategy.ResumeLayout(False)
        Me.AccuracyBox.ResumeLayout(False)
        Me.AccuracyBox.PerformLayout()
        Me.boxMillPocket_10.ResumeLayout(False)
        Me.boxMillPocket_10.PerformLayout()
        Me.boxMillPocket_9.ResumeLayout(False)
        Me.boxMillPocket_9.PerformLayout()
        Me.boxMillPocket_8.ResumeLayout(False)
        Me.boxMillPocket_8.PerformLayout()
        Me.pnlRampHelix_Image.ResumeLayout(False)
        CType(Me.PictureBox_Helix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Ramp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.boxMillPocket_7.ResumeLayout(False)
        Me.boxMillPocket_7.PerformLayout()
        Me.pnlSideMill_Image.ResumeLayout(False)
        CType(Me.PictureBox_SideMIllNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_SideMillYES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.boxMillPocket_6.ResumeLayout(False)
        Me.boxMillPocket_6.PerformLayout()
        Me.pnlClimbConventional_Image.ResumeLayout(False)
        CType(Me.PictureBox_Conventional, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Climb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Limits.ResumeLayout(False)
        Me.boxStockAutomation.ResumeLayout(False)
        Me.boxStockAutomation.PerformLayout()
        Me.boxToolPathBoundary.ResumeLayout(False)
        Me.boxToolPathBoundary.PerformLayout()
        Me.boxIslandFeatures.ResumeLayout(False)
        Me.boxIslandFeatures.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.boxMillPocket_11.ResumeLayout(False)
        Me.boxMillPocket_11.PerformLayout()
        Me.tabPocket_Links.ResumeLayout(False)
        Me.boxMillPocket_13.ResumeLayout(False)
        Me.boxMillPocket_13.PerformLayout()
        Me.pnlRegionZLevel_Image.ResumeLayout(False)
        CType(Me.pbxRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxZLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.boxMillPocket_12.ResumeLayout(False)
        Me.boxMillPocket_12.PerformLayout()
        Me.boxMillPocket_5.ResumeLayout(False)
        CType(Me.PictureBox_Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Lightbulb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
