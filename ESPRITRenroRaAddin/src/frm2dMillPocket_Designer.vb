Partial Class frm2dMillPocket
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base disposal run even when disposing the container throws.
        Try
            ' Components are freed only on an explicit Dispose call, not from the finalizer; the
            ' Nothing check covers a form whose InitializeComponent never ran.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both paths, so the form's own resources are always released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The previous operation's ID as a list tagged "Operation_ID", from which SaveFormToTechnology
    ' tells a rest (CUSTOMSETTING3); kept with Previous_OperationID by its TextChanged handler.
    Friend WithEvents lbxPrevious_OperationID As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTabStrip = New System.Windows.Forms.Panel()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.boxMillPocket_5 = New System.Windows.Forms.GroupBox()
        Me.FillerPanel = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Help = New System.Windows.Forms.PictureBox()
        Me.PictureBox_OK = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Cancel = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Lightbulb = New System.Windows.Forms.PictureBox()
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
        Me.Progress_1 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.boxMillPocket_4 = New System.Windows.Forms.GroupBox()
        Me.boxMillPocket_4_size = New System.Windows.Forms.Label()
        Me.GeneralComment = New System.Windows.Forms.TextBox()
        Me.btnMillPocket_4 = New System.Windows.Forms.Button()
        Me.boxMillPocket_3 = New System.Windows.Forms.GroupBox()
        Me.tboxFeedUnit = New System.Windows.Forms.TextBox()
        Me.FeedUnit = New System.Windows.Forms.ComboBox()
        Me.lblFeedUnit = New System.Windows.Forms.Label()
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
        Me.boxPolarInterpolation = New System.Windows.Forms.GroupBox()
        Me.boxPolarInterpolation_size = New System.Windows.Forms.Label()
        Me.PolarInterpolationText = New System.Windows.Forms.Label()
        Me.PolarInterpolation = New System.Windows.Forms.ComboBox()
        Me.Rotary_Rollup = New System.Windows.Forms.Button()
        Me.boxMillPocket_10 = New System.Windows.Forms.GroupBox()
        Me.pnlIncrementalDepth = New System.Windows.Forms.Panel()
        Me.pboxVaryingDepth = New System.Windows.Forms.PictureBox()
        Me.pboxConstantDepth = New System.Windows.Forms.PictureBox()
        Me.cboxIncrementalDepth = New System.Windows.Forms.ComboBox()
        Me.lblIncrementalDepth = New System.Windows.Forms.Label()
        Me.btnMillPocket_19 = New System.Windows.Forms.Button()
        Me.btnMillPocket_18 = New System.Windows.Forms.Button()
        Me.Through_Depth = New System.Windows.Forms.TextBox()
        Me.Top_Material_Z = New System.Windows.Forms.TextBox()
        Me.Depth_Of_Cut = New System.Windows.Forms.TextBox()
        Me.Total_Depth = New System.Windows.Forms.TextBox()
        Me.boxMillPocket_10_size = New System.Windows.Forms.Label()
        Me.lblMillPocket_36 = New System.Windows.Forms.Label()
        Me.lblMillPocket_35 = New System.Windows.Forms.Label()
        Me.lblMillPocket_34 = New System.Windows.Forms.Label()
        Me.lblMillPocket_33 = New System.Windows.Forms.Label()
        Me.btnMillPocket_13 = New System.Windows.Forms.Button()
        Me.boxMillPocket_9 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.boxMillPocket_9_size = New System.Windows.Forms.Label()
        Me.Z_StockToLeave = New System.Windows.Forms.TextBox()
        Me.XY_StockToLeave = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_23 = New System.Windows.Forms.Label()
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
        Me.tabPocket_Pocket = New System.Windows.Forms.TabPage()
        Me.boxRotaryMachining = New System.Windows.Forms.GroupBox()
        Me.pnlWorkType_Image = New System.Windows.Forms.Panel()
        Me.PictureBox_RadialTool = New System.Windows.Forms.PictureBox()
        Me.PictureBox_RadialWall = New System.Windows.Forms.PictureBox()
        Me.pnlTypeOfWork_Image = New System.Windows.Forms.Panel()
        Me.PictureBox_ID = New System.Windows.Forms.PictureBox()
        Me.PictureBox_OD = New System.Windows.Forms.PictureBox()
        Me.tboxCylindricalInterpolation = New System.Windows.Forms.TextBox()
        Me.CylindricalInterpolation = New System.Windows.Forms.ComboBox()
        Me.lblCylindricalInterpolation = New System.Windows.Forms.Label()
        Me.RotaryMachineTolerance = New System.Windows.Forms.TextBox()
        Me.lblRotaryMachineTolerance = New System.Windows.Forms.Label()
        Me.tboxWorkType = New System.Windows.Forms.TextBox()
        Me.WorkType = New System.Windows.Forms.ComboBox()
        Me.lblWorkType = New System.Windows.Forms.Label()
        Me.tboxTypeOfWork = New System.Windows.Forms.TextBox()
        Me.cboxTypeOfWork = New System.Windows.Forms.ComboBox()
        Me.lblTypeOfWork = New System.Windows.Forms.Label()
        Me.tboxWorkingDiameter = New System.Windows.Forms.TextBox()
        Me.lblWorkingDiameter = New System.Windows.Forms.Label()
        Me.boxRotaryMachining_size = New System.Windows.Forms.Label()
        Me.btnRotaryMachining = New System.Windows.Forms.Button()
        Me.boxIslandFeatures = New System.Windows.Forms.GroupBox()
        Me.boxIslandFeatures_size = New System.Windows.Forms.Label()
        Me.lbxIslandFeatures = New System.Windows.Forms.ListBox()
        Me.btnIslandFeatures = New System.Windows.Forms.Button()
        Me.boxMillPocket_11 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tboxReadTaperFromFeature = New System.Windows.Forms.TextBox()
        Me.cbxReadTaperFromFeature = New System.Windows.Forms.ComboBox()
        Me.lblReadTaperFromFeature = New System.Windows.Forms.Label()
        Me.Outer_Wall_Taper_Angle = New System.Windows.Forms.TextBox()
        Me.boxMillPocket_11_size = New System.Windows.Forms.Label()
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
        Me.boxMillPocket_12_size = New System.Windows.Forms.Label()
        Me.btnMillPocket_17 = New System.Windows.Forms.Button()
        Me.Reposition_Clearance = New System.Windows.Forms.TextBox()
        Me.Plunge_Clearance = New System.Windows.Forms.TextBox()
        Me.Rapid_Plane_Z = New System.Windows.Forms.TextBox()
        Me.lblMillPocket_27 = New System.Windows.Forms.Label()
        Me.lblMillPocket_26 = New System.Windows.Forms.Label()
        Me.lblMillPocket_25 = New System.Windows.Forms.Label()
        Me.btnMillPocket_15 = New System.Windows.Forms.Button()
        Me.tabPocket_Calculator = New System.Windows.Forms.TabPage()
        Me.boxChipControl = New System.Windows.Forms.GroupBox()
        Me.tboxCalculateWhich = New System.Windows.Forms.TextBox()
        Me.cboxCalculateWhich = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.boxChipControl_size = New System.Windows.Forms.Label()
        Me.ccMaterialRemovalRate = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnCancelChipControl = New System.Windows.Forms.Button()
        Me.btnApplyChipControl = New System.Windows.Forms.Button()
        Me.btnCalculateChipControl = New System.Windows.Forms.Button()
        Me.ccChipThickness = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ccStepoverPercent = New System.Windows.Forms.TextBox()
        Me.ccXYFeedPT = New System.Windows.Forms.TextBox()
        Me.ccCutSpeedSPM = New System.Windows.Forms.TextBox()
        Me.ccStepover = New System.Windows.Forms.TextBox()
        Me.ccXYFeedPM = New System.Windows.Forms.TextBox()
        Me.ccCutSpeedRPM = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnChipControl = New System.Windows.Forms.Button()
        Me.Previous_OperationID = New System.Windows.Forms.TextBox()
        Me.lbxPrevious_OperationID = New System.Windows.Forms.ListBox()
        Me.Previous_SmoothingRadius = New System.Windows.Forms.TextBox()
        Me.Previous_ToolDiameter = New System.Windows.Forms.TextBox()
        Me.Previous_XYStockToLeave = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerForRenroraCall = New System.Windows.Forms.Timer(Me.components)
        Me.ImageToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.StatusStrip.SuspendLayout()
        Me.boxMillPocket_5.SuspendLayout()
        Me.tabMillPocketing.SuspendLayout()
        Me.tabPocket_General.SuspendLayout()
        Me.boxWorkSetup.SuspendLayout()
        Me.Progress_1.SuspendLayout()
        Me.boxMillPocket_4.SuspendLayout()
        Me.boxMillPocket_3.SuspendLayout()
        Me.boxMillPocket_2.SuspendLayout()
        Me.boxMillPocket_1.SuspendLayout()
        Me.tabPocket_Strategy.SuspendLayout()
        Me.boxPolarInterpolation.SuspendLayout()
        Me.boxMillPocket_10.SuspendLayout()
        Me.pnlIncrementalDepth.SuspendLayout()
        Me.boxMillPocket_9.SuspendLayout()
        Me.boxMillPocket_8.SuspendLayout()
        Me.pnlRampHelix_Image.SuspendLayout()
        Me.boxMillPocket_7.SuspendLayout()
        Me.pnlSideMill_Image.SuspendLayout()
        Me.boxMillPocket_6.SuspendLayout()
        Me.pnlClimbConventional_Image.SuspendLayout()
        Me.tabPocket_Pocket.SuspendLayout()
        Me.boxRotaryMachining.SuspendLayout()
        Me.pnlWorkType_Image.SuspendLayout()
        Me.pnlTypeOfWork_Image.SuspendLayout()
        Me.boxIslandFeatures.SuspendLayout()
        Me.boxMillPocket_11.SuspendLayout()
        Me.tabPocket_Links.SuspendLayout()
        Me.boxMillPocket_13.SuspendLayout()
        Me.pnlRegionZLevel_Image.SuspendLayout()
        Me.boxMillPocket_12.SuspendLayout()
        Me.tabPocket_Calculator.SuspendLayout()
        Me.boxChipControl.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        'pnlTabStrip
        Me.pnlTabStrip.Location = New System.Drawing.Point(12, 687)
        Me.pnlTabStrip.Name = "pnlTabStrip"
        Me.pnlTabStrip.Size = New System.Drawing.Size(200, 100)
        Me.pnlTabStrip.TabIndex = 4
        Me.pnlTabStrip.Visible = False
        'StatusStrip
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.Status})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 890)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(778, 22)
        Me.StatusStrip.Text = "StatusStrip1"
        'boxMillPocket_5
        Me.boxMillPocket_5.Controls.Add(Me.FillerPanel)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox4)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_Help)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_OK)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_Cancel)
        Me.boxMillPocket_5.Controls.Add(Me.PictureBox_Lightbulb)
        Me.boxMillPocket_5.Location = New System.Drawing.Point(0, 2)
        Me.boxMillPocket_5.Name = "boxMillPocket_5"
        Me.boxMillPocket_5.Size = New System.Drawing.Size(777, 36)
        'FillerPanel
        Me.FillerPanel.Location = New System.Drawing.Point(389, 7)
        Me.FillerPanel.Name = "FillerPanel"
        Me.FillerPanel.Size = New System.Drawing.Size(213, 25)
        Me.FillerPanel.TabIndex = 8
        'PictureBox4
        Me.PictureBox4.Location = New System.Drawing.Point(300, 7)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.Visible = False
        'PictureBox_Help
        Me.PictureBox_Help.Image = My.Resources.Resources.HELP_final
        Me.PictureBox_Help.Location = New System.Drawing.Point(645, 10)
        Me.PictureBox_Help.Name = "PictureBox_Help"
        Me.PictureBox_Help.Size = New System.Drawing.Size(43, 22)
        Me.PictureBox_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Help.TabIndex = 7
        'PictureBox_OK
        Me.PictureBox_OK.Image = My.Resources.Resources.OK_final
        Me.PictureBox_OK.Location = New System.Drawing.Point(166, 10)
        Me.PictureBox_OK.Name = "PictureBox_OK"
        Me.PictureBox_OK.Size = New System.Drawing.Size(36, 20)
        Me.PictureBox_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_OK.TabIndex = 6
        'PictureBox_Cancel
        Me.PictureBox_Cancel.Image = My.Resources.Resources.CANCEL_final
        Me.PictureBox_Cancel.Location = New System.Drawing.Point(205, 7)
        Me.PictureBox_Cancel.Name = "PictureBox_Cancel"
        Me.PictureBox_Cancel.Size = New System.Drawing.Size(36, 25)
        Me.PictureBox_Cancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Cancel.TabIndex = 5
        'PictureBox_Lightbulb
        Me.PictureBox_Lightbulb.Image = My.Resources.Resources.OPEN
        Me.PictureBox_Lightbulb.Location = New System.Drawing.Point(246, 7)
        Me.PictureBox_Lightbulb.Name = "PictureBox_Lightbulb"
        Me.PictureBox_Lightbulb.Size = New System.Drawing.Size(39, 24)
        Me.PictureBox_Lightbulb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Lightbulb.TabIndex = 4
        'tabMillPocketing
        Me.tabMillPocketing.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_General)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_Strategy)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_Pocket)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_Links)
        Me.tabMillPocketing.Controls.Add(Me.tabPocket_Calculator)
        Me.tabMillPocketing.ImageList = Me.ImageList1
        Me.tabMillPocketing.Location = New System.Drawing.Point(2, 38)
        Me.tabMillPocketing.Multiline = True
        Me.tabMillPocketing.Name = "tabMillPocketing"
        Me.tabMillPocketing.Size = New System.Drawing.Size(776, 890)
        Me.tabMillPocketing.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        'tabPocket_General
        Me.tabPocket_General.Controls.Add(Me.boxWorkSetup)
        Me.tabPocket_General.Controls.Add(Me.Progress_1)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_4)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_3)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_2)
        Me.tabPocket_General.Controls.Add(Me.boxMillPocket_1)
        Me.tabPocket_General.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_General.Name = "tabPocket_General"
        Me.tabPocket_General.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_General.Text = "General"
        'boxWorkSetup
        Me.boxWorkSetup.Controls.Add(Me.tboxHeadID)
        Me.boxWorkSetup.Controls.Add(Me.cboxHeadID)
        Me.boxWorkSetup.Controls.Add(Me.lblHeadID)
        Me.boxWorkSetup.Controls.Add(Me.tboxSpindleName)
        Me.boxWorkSetup.Controls.Add(Me.boxWorkSetup_size)
        Me.boxWorkSetup.Controls.Add(Me.cboxSpindleName)
        Me.boxWorkSetup.Controls.Add(Me.lblSpindleName)
        Me.boxWorkSetup.Controls.Add(Me.btnWorkSetup)
        Me.boxWorkSetup.Location = New System.Drawing.Point(3, 408)
        Me.boxWorkSetup.Name = "boxWorkSetup"
        Me.boxWorkSetup.Size = New System.Drawing.Size(743, 129)
        Me.boxWorkSetup.Visible = False
        'tboxHeadID
        Me.tboxHeadID.Location = New System.Drawing.Point(220, 64)
        Me.tboxHeadID.Name = "tboxHeadID"
        Me.tboxHeadID.ReadOnly = True
        Me.tboxHeadID.Size = New System.Drawing.Size(212, 20)
        Me.tboxHeadID.Tag = "String"
        Me.tboxHeadID.Text = "On top"
        'cboxHeadID
        Me.cboxHeadID.Location = New System.Drawing.Point(158, 63)
        Me.cboxHeadID.Name = "cboxHeadID"
        Me.cboxHeadID.Size = New System.Drawing.Size(434, 21)
        Me.cboxHeadID.Tag = "String"
        Me.cboxHeadID.Text = "?????"
        'lblHeadID
        Me.lblHeadID.AutoSize = True
        Me.lblHeadID.Location = New System.Drawing.Point(18, 66)
        Me.lblHeadID.Name = "lblHeadID"
        Me.lblHeadID.Text = "Head ID"
        'tboxSpindleName
        Me.tboxSpindleName.Location = New System.Drawing.Point(217, 33)
        Me.tboxSpindleName.Name = "tboxSpindleName"
        Me.tboxSpindleName.ReadOnly = True
        Me.tboxSpindleName.Size = New System.Drawing.Size(212, 20)
        Me.tboxSpindleName.Tag = "String"
        Me.tboxSpindleName.Text = "On top"
        'boxWorkSetup_size
        Me.boxWorkSetup_size.AutoSize = True
        Me.boxWorkSetup_size.Location = New System.Drawing.Point(14, 100)
        Me.boxWorkSetup_size.Name = "boxWorkSetup_size"
        Me.boxWorkSetup_size.Text = "67"
        Me.boxWorkSetup_size.Visible = False
        'cboxSpindleName
        Me.cboxSpindleName.Location = New System.Drawing.Point(155, 32)
        Me.cboxSpindleName.Name = "cboxSpindleName"
        Me.cboxSpindleName.Size = New System.Drawing.Size(434, 21)
        Me.cboxSpindleName.Tag = "String"
        Me.cboxSpindleName.Text = "?????"
        'lblSpindleName
        Me.lblSpindleName.AutoSize = True
        Me.lblSpindleName.Location = New System.Drawing.Point(15, 35)
        Me.lblSpindleName.Name = "lblSpindleName"
        Me.lblSpindleName.Text = "Spindle Name"
        'btnWorkSetup
        Me.btnWorkSetup.Image = My.Resources.Resources.Down_Arrow
        Me.btnWorkSetup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWorkSetup.Location = New System.Drawing.Point(0, 0)
        Me.btnWorkSetup.Name = "btnWorkSetup"
        Me.btnWorkSetup.Size = New System.Drawing.Size(742, 23)
        Me.btnWorkSetup.Tag = "Expanded"
        Me.btnWorkSetup.Text = " Work Setup"
        Me.btnWorkSetup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWorkSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'Progress_1
        Me.Progress_1.Controls.Add(Me.ProgressBar1)
        Me.Progress_1.Location = New System.Drawing.Point(285, 571)
        Me.Progress_1.Name = "Progress_1"
        Me.Progress_1.Size = New System.Drawing.Size(310, 65)
        Me.Progress_1.Text = "Progress"
        Me.Progress_1.Visible = False
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(26, 21)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(256, 23)
        'boxMillPocket_4
        Me.boxMillPocket_4.Controls.Add(Me.boxMillPocket_4_size)
        Me.boxMillPocket_4.Controls.Add(Me.GeneralComment)
        Me.boxMillPocket_4.Controls.Add(Me.btnMillPocket_4)
        Me.boxMillPocket_4.Location = New System.Drawing.Point(6, 314)
        Me.boxMillPocket_4.Name = "boxMillPocket_4"
        Me.boxMillPocket_4.Size = New System.Drawing.Size(743, 102)
        'boxMillPocket_4_size
        Me.boxMillPocket_4_size.AutoSize = True
        Me.boxMillPocket_4_size.Location = New System.Drawing.Point(18, 81)
        Me.boxMillPocket_4_size.Name = "boxMillPocket_4_size"
        Me.boxMillPocket_4_size.TabIndex = 2
        Me.boxMillPocket_4_size.Text = "102"
        Me.boxMillPocket_4_size.Visible = False
        'GeneralComment
        Me.GeneralComment.Location = New System.Drawing.Point(21, 28)
        Me.GeneralComment.Multiline = True
        Me.GeneralComment.Name = "GeneralComment"
        Me.GeneralComment.Size = New System.Drawing.Size(690, 66)
        Me.GeneralComment.TabIndex = 10
        Me.GeneralComment.Tag = "String"
        'btnMillPocket_4
        Me.btnMillPocket_4.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_4.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_4.Name = "btnMillPocket_4"
        Me.btnMillPocket_4.Size = New System.Drawing.Size(740, 23)
        Me.btnMillPocket_4.Tag = "Expanded"
        Me.btnMillPocket_4.Text = " Comment"
        Me.btnMillPocket_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_3
        Me.boxMillPocket_3.Controls.Add(Me.tboxFeedUnit)
        Me.boxMillPocket_3.Controls.Add(Me.FeedUnit)
        Me.boxMillPocket_3.Controls.Add(Me.lblFeedUnit)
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
        'tboxFeedUnit
        Me.tboxFeedUnit.Location = New System.Drawing.Point(200, 125)
        Me.tboxFeedUnit.Name = "tboxFeedUnit"
        Me.tboxFeedUnit.ReadOnly = True
        Me.tboxFeedUnit.Size = New System.Drawing.Size(280, 20)
        Me.tboxFeedUnit.Tag = "String"
        Me.tboxFeedUnit.Text = ""
        Me.tboxFeedUnit.Visible = False
        'FeedUnit
        Me.FeedUnit.Location = New System.Drawing.Point(200, 125)
        Me.FeedUnit.Name = "FeedUnit"
        Me.FeedUnit.Size = New System.Drawing.Size(300, 21)
        Me.FeedUnit.Tag = "String"
        Me.FeedUnit.Text = ""
        Me.FeedUnit.Visible = False
        'lblFeedUnit
        Me.lblFeedUnit.AutoSize = True
        Me.lblFeedUnit.Location = New System.Drawing.Point(20, 128)
        Me.lblFeedUnit.Name = "lblFeedUnit"
        Me.lblFeedUnit.Text = "Feed Unit"
        Me.lblFeedUnit.Visible = False
        'btnChipThicknessControl
        Me.btnChipThicknessControl.Location = New System.Drawing.Point(279, 90)
        Me.btnChipThicknessControl.Name = "btnChipThicknessControl"
        Me.btnChipThicknessControl.Size = New System.Drawing.Size(257, 23)
        Me.btnChipThicknessControl.Text = "Acitve Chip Thickness Control"
        'tboxUseFeedAndSpeed
        Me.tboxUseFeedAndSpeed.Location = New System.Drawing.Point(249, 124)
        Me.tboxUseFeedAndSpeed.Name = "tboxUseFeedAndSpeed"
        Me.tboxUseFeedAndSpeed.ReadOnly = True
        Me.tboxUseFeedAndSpeed.Size = New System.Drawing.Size(212, 20)
        Me.tboxUseFeedAndSpeed.Tag = "String"
        Me.tboxUseFeedAndSpeed.Text = "On top"
        Me.tboxUseFeedAndSpeed.Visible = False
        'boxMillPocket_3_size
        Me.boxMillPocket_3_size.AutoSize = True
        Me.boxMillPocket_3_size.Location = New System.Drawing.Point(-3, 142)
        Me.boxMillPocket_3_size.Name = "boxMillPocket_3_size"
        Me.boxMillPocket_3_size.Text = "158"
        Me.boxMillPocket_3_size.Visible = False
        'Ramp_Feedrate_PT
        Me.Ramp_Feedrate_PT.Location = New System.Drawing.Point(671, 78)
        Me.Ramp_Feedrate_PT.Name = "Ramp_Feedrate_PT"
        Me.Ramp_Feedrate_PT.Size = New System.Drawing.Size(65, 20)
        Me.Ramp_Feedrate_PT.TabIndex = 8
        Me.Ramp_Feedrate_PT.Tag = "Real"
        Me.Ramp_Feedrate_PT.Text = "0"
        'Feedrate_PT
        Me.Feedrate_PT.Location = New System.Drawing.Point(671, 55)
        Me.Feedrate_PT.Name = "Feedrate_PT"
        Me.Feedrate_PT.Size = New System.Drawing.Size(65, 20)
        Me.Feedrate_PT.TabIndex = 6
        Me.Feedrate_PT.Tag = "Real"
        Me.Feedrate_PT.Text = "0"
        'Spindle_Speed_SPM
        Me.Spindle_Speed_SPM.Location = New System.Drawing.Point(671, 32)
        Me.Spindle_Speed_SPM.Name = "Spindle_Speed_SPM"
        Me.Spindle_Speed_SPM.Size = New System.Drawing.Size(65, 20)
        Me.Spindle_Speed_SPM.TabIndex = 4
        Me.Spindle_Speed_SPM.Tag = "Integer"
        Me.Spindle_Speed_SPM.Text = "0"
        'UseFeedAndSpeed
        Me.UseFeedAndSpeed.Items.AddRange(New Object() {"No", "Yes"})
        Me.UseFeedAndSpeed.Location = New System.Drawing.Point(155, 124)
        Me.UseFeedAndSpeed.Name = "UseFeedAndSpeed"
        Me.UseFeedAndSpeed.Size = New System.Drawing.Size(576, 21)
        Me.UseFeedAndSpeed.Tag = "String"
        Me.UseFeedAndSpeed.Text = "No"
        Me.UseFeedAndSpeed.Visible = False
        'Ramp_Feedrate_PM
        Me.Ramp_Feedrate_PM.Location = New System.Drawing.Point(155, 78)
        Me.Ramp_Feedrate_PM.Name = "Ramp_Feedrate_PM"
        Me.Ramp_Feedrate_PM.Size = New System.Drawing.Size(65, 20)
        Me.Ramp_Feedrate_PM.TabIndex = 7
        Me.Ramp_Feedrate_PM.Tag = "Real"
        Me.Ramp_Feedrate_PM.Text = "50.0"
        'Feedrate_PM
        Me.Feedrate_PM.Location = New System.Drawing.Point(155, 55)
        Me.Feedrate_PM.Name = "Feedrate_PM"
        Me.Feedrate_PM.Size = New System.Drawing.Size(65, 20)
        Me.Feedrate_PM.TabIndex = 5
        Me.Feedrate_PM.Tag = "Real"
        Me.Feedrate_PM.Text = "100.0"
        'Spindle_Speed_RPM
        Me.Spindle_Speed_RPM.Location = New System.Drawing.Point(155, 32)
        Me.Spindle_Speed_RPM.Name = "Spindle_Speed_RPM"
        Me.Spindle_Speed_RPM.Size = New System.Drawing.Size(65, 20)
        Me.Spindle_Speed_RPM.TabIndex = 3
        Me.Spindle_Speed_RPM.Tag = "Integer"
        Me.Spindle_Speed_RPM.Text = "1000"
        'lblMIllPocket_7
        Me.lblMIllPocket_7.AutoSize = True
        Me.lblMIllPocket_7.Location = New System.Drawing.Point(89, 81)
        Me.lblMIllPocket_7.Name = "lblMIllPocket_7"
        Me.lblMIllPocket_7.TabIndex = 8
        Me.lblMIllPocket_7.Text = "PM, PT"
        'lblMillPocket_6
        Me.lblMillPocket_6.AutoSize = True
        Me.lblMillPocket_6.Location = New System.Drawing.Point(89, 58)
        Me.lblMillPocket_6.Name = "lblMillPocket_6"
        Me.lblMillPocket_6.TabIndex = 7
        Me.lblMillPocket_6.Text = "PM, PT"
        'lblMillPocket_5
        Me.lblMillPocket_5.AutoSize = True
        Me.lblMillPocket_5.Location = New System.Drawing.Point(89, 35)
        Me.lblMillPocket_5.Name = "lblMillPocket_5"
        Me.lblMillPocket_5.TabIndex = 6
        Me.lblMillPocket_5.Text = "RPM, SPM"
        'lblMillPocket_8
        Me.lblMillPocket_8.AutoSize = True
        Me.lblMillPocket_8.Location = New System.Drawing.Point(15, 127)
        Me.lblMillPocket_8.Name = "lblMillPocket_8"
        Me.lblMillPocket_8.TabIndex = 4
        Me.lblMillPocket_8.Text = "Use Feed and Speed KB"
        Me.lblMillPocket_8.Visible = False
        'lblMillPocket_4
        Me.lblMillPocket_4.AutoSize = True
        Me.lblMillPocket_4.Location = New System.Drawing.Point(15, 81)
        Me.lblMillPocket_4.Name = "lblMillPocket_4"
        Me.lblMillPocket_4.TabIndex = 3
        Me.lblMillPocket_4.Text = "Z Feedrate"
        'lblMIllPocket_3
        Me.lblMIllPocket_3.AutoSize = True
        Me.lblMIllPocket_3.Location = New System.Drawing.Point(15, 58)
        Me.lblMIllPocket_3.Name = "lblMIllPocket_3"
        Me.lblMIllPocket_3.TabIndex = 2
        Me.lblMIllPocket_3.Text = "XY Feedrate"
        'lblMillPocket_2
        Me.lblMillPocket_2.AutoSize = True
        Me.lblMillPocket_2.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_2.Name = "lblMillPocket_2"
        Me.lblMillPocket_2.TabIndex = 1
        Me.lblMillPocket_2.Text = "Cut Speed"
        'btnMillPocket_3
        Me.btnMillPocket_3.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_3.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_3.Name = "btnMillPocket_3"
        Me.btnMillPocket_3.Size = New System.Drawing.Size(741, 23)
        Me.btnMillPocket_3.Tag = "Expanded"
        Me.btnMillPocket_3.Text = " Feeds and Speeds"
        Me.btnMillPocket_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_2
        Me.boxMillPocket_2.Controls.Add(Me.tboxToolName)
        Me.boxMillPocket_2.Controls.Add(Me.boxMillPocket_2_size)
        Me.boxMillPocket_2.Controls.Add(Me.btnMillPocket_8)
        Me.boxMillPocket_2.Controls.Add(Me.ToolName)
        Me.boxMillPocket_2.Controls.Add(Me.lbl_MillPocket_1)
        Me.boxMillPocket_2.Controls.Add(Me.btnMillPocket_2)
        Me.boxMillPocket_2.Location = New System.Drawing.Point(6, 77)
        Me.boxMillPocket_2.Name = "boxMillPocket_2"
        Me.boxMillPocket_2.Size = New System.Drawing.Size(743, 67)
        'tboxToolName
        Me.tboxToolName.Location = New System.Drawing.Point(217, 33)
        Me.tboxToolName.Name = "tboxToolName"
        Me.tboxToolName.ReadOnly = True
        Me.tboxToolName.Size = New System.Drawing.Size(212, 20)
        Me.tboxToolName.Tag = "String"
        Me.tboxToolName.Text = "On top"
        'boxMillPocket_2_size
        Me.boxMillPocket_2_size.AutoSize = True
        Me.boxMillPocket_2_size.Location = New System.Drawing.Point(3, 51)
        Me.boxMillPocket_2_size.Name = "boxMillPocket_2_size"
        Me.boxMillPocket_2_size.Text = "67"
        Me.boxMillPocket_2_size.Visible = False
        'btnMillPocket_8
        Me.btnMillPocket_8.Image = My.Resources.Resources.ToolLibrary
        Me.btnMillPocket_8.Location = New System.Drawing.Point(707, 32)
        Me.btnMillPocket_8.Name = "btnMillPocket_8"
        Me.btnMillPocket_8.Size = New System.Drawing.Size(24, 21)
        'ToolName
        Me.ToolName.Location = New System.Drawing.Point(155, 32)
        Me.ToolName.Name = "ToolName"
        Me.ToolName.Size = New System.Drawing.Size(434, 21)
        Me.ToolName.Tag = "String"
        Me.ToolName.Text = "?????"
        'lbl_MillPocket_1
        Me.lbl_MillPocket_1.AutoSize = True
        Me.lbl_MillPocket_1.Location = New System.Drawing.Point(15, 35)
        Me.lbl_MillPocket_1.Name = "lbl_MillPocket_1"
        Me.lbl_MillPocket_1.Text = "Tool ID"
        'btnMillPocket_2
        Me.btnMillPocket_2.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_2.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_2.Name = "btnMillPocket_2"
        Me.btnMillPocket_2.Size = New System.Drawing.Size(742, 23)
        Me.btnMillPocket_2.TabIndex = 2
        Me.btnMillPocket_2.Tag = "Expanded"
        Me.btnMillPocket_2.Text = " Tool Selection"
        Me.btnMillPocket_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_1
        Me.boxMillPocket_1.Controls.Add(Me.boxMillPocket_1_size)
        Me.boxMillPocket_1.Controls.Add(Me.OperationName)
        Me.boxMillPocket_1.Controls.Add(Me.btnMillPocket_1)
        Me.boxMillPocket_1.Location = New System.Drawing.Point(6, 6)
        Me.boxMillPocket_1.Name = "boxMillPocket_1"
        Me.boxMillPocket_1.Size = New System.Drawing.Size(731, 65)
        'boxMillPocket_1_size
        Me.boxMillPocket_1_size.AutoSize = True
        Me.boxMillPocket_1_size.Location = New System.Drawing.Point(-3, 49)
        Me.boxMillPocket_1_size.Name = "boxMillPocket_1_size"
        Me.boxMillPocket_1_size.Text = "65"
        Me.boxMillPocket_1_size.Visible = False
        'OperationName
        Me.OperationName.Location = New System.Drawing.Point(18, 29)
        Me.OperationName.Name = "OperationName"
        Me.OperationName.Size = New System.Drawing.Size(698, 20)
        Me.OperationName.TabIndex = 1
        Me.OperationName.Tag = "String"
        Me.OperationName.Text = "?????"
        'btnMillPocket_1
        Me.btnMillPocket_1.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_1.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_1.Name = "btnMillPocket_1"
        Me.btnMillPocket_1.Size = New System.Drawing.Size(730, 23)
        Me.btnMillPocket_1.Tag = "Expanded"
        Me.btnMillPocket_1.Text = " Operation Name"
        Me.btnMillPocket_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'tabPocket_Strategy
        Me.tabPocket_Strategy.Controls.Add(Me.boxPolarInterpolation)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_10)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_9)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_8)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_7)
        Me.tabPocket_Strategy.Controls.Add(Me.boxMillPocket_6)
        Me.tabPocket_Strategy.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_Strategy.Name = "tabPocket_Strategy"
        Me.tabPocket_Strategy.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_Strategy.TabIndex = 1
        Me.tabPocket_Strategy.Text = "Strategy"
        'boxPolarInterpolation
        Me.boxPolarInterpolation.Controls.Add(Me.boxPolarInterpolation_size)
        Me.boxPolarInterpolation.Controls.Add(Me.PolarInterpolationText)
        Me.boxPolarInterpolation.Controls.Add(Me.PolarInterpolation)
        Me.boxPolarInterpolation.Controls.Add(Me.Rotary_Rollup)
        Me.boxPolarInterpolation.Location = New System.Drawing.Point(6, 6)
        Me.boxPolarInterpolation.Name = "boxPolarInterpolation"
        Me.boxPolarInterpolation.Size = New System.Drawing.Size(742, 60)
        Me.boxPolarInterpolation.Visible = False
        'boxPolarInterpolation_size
        Me.boxPolarInterpolation_size.AutoSize = True
        Me.boxPolarInterpolation_size.Location = New System.Drawing.Point(15, 46)
        Me.boxPolarInterpolation_size.Name = "boxPolarInterpolation_size"
        Me.boxPolarInterpolation_size.Text = "60"
        Me.boxPolarInterpolation_size.Visible = False
        'PolarInterpolationText
        Me.PolarInterpolationText.AutoSize = True
        Me.PolarInterpolationText.Location = New System.Drawing.Point(20, 33)
        Me.PolarInterpolationText.Name = "PolarInterpolationText"
        Me.PolarInterpolationText.Text = "Polar Interpolation"
        'PolarInterpolation
        Me.PolarInterpolation.Items.AddRange(New Object() {"No", "Yes"})
        Me.PolarInterpolation.Location = New System.Drawing.Point(200, 30)
        Me.PolarInterpolation.Name = "PolarInterpolation"
        Me.PolarInterpolation.Size = New System.Drawing.Size(300, 21)
        Me.PolarInterpolation.TabIndex = 1
        Me.PolarInterpolation.Tag = "String"
        Me.PolarInterpolation.Text = "No"
        'Rotary_Rollup
        Me.Rotary_Rollup.Image = My.Resources.Resources.Down_Arrow
        Me.Rotary_Rollup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rotary_Rollup.Location = New System.Drawing.Point(3, 2)
        Me.Rotary_Rollup.Name = "Rotary_Rollup"
        Me.Rotary_Rollup.Size = New System.Drawing.Size(742, 23)
        Me.Rotary_Rollup.Tag = "Expanded"
        Me.Rotary_Rollup.Text = " Polar Interpolation"
        Me.Rotary_Rollup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rotary_Rollup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_10
        Me.boxMillPocket_10.Controls.Add(Me.pnlIncrementalDepth)
        Me.boxMillPocket_10.Controls.Add(Me.cboxIncrementalDepth)
        Me.boxMillPocket_10.Controls.Add(Me.lblIncrementalDepth)
        Me.boxMillPocket_10.Controls.Add(Me.btnMillPocket_19)
        Me.boxMillPocket_10.Controls.Add(Me.btnMillPocket_18)
        Me.boxMillPocket_10.Controls.Add(Me.Through_Depth)
        Me.boxMillPocket_10.Controls.Add(Me.Top_Material_Z)
        Me.boxMillPocket_10.Controls.Add(Me.Depth_Of_Cut)
        Me.boxMillPocket_10.Controls.Add(Me.Total_Depth)
        Me.boxMillPocket_10.Controls.Add(Me.boxMillPocket_10_size)
        Me.boxMillPocket_10.Controls.Add(Me.lblMillPocket_36)
        Me.boxMillPocket_10.Controls.Add(Me.lblMillPocket_35)
        Me.boxMillPocket_10.Controls.Add(Me.lblMillPocket_34)
        Me.boxMillPocket_10.Controls.Add(Me.lblMillPocket_33)
        Me.boxMillPocket_10.Controls.Add(Me.btnMillPocket_13)
        Me.boxMillPocket_10.Location = New System.Drawing.Point(6, 660)
        Me.boxMillPocket_10.Name = "boxMillPocket_10"
        Me.boxMillPocket_10.Size = New System.Drawing.Size(743, 145)
        'pnlIncrementalDepth
        Me.pnlIncrementalDepth.Controls.Add(Me.pboxVaryingDepth)
        Me.pnlIncrementalDepth.Controls.Add(Me.pboxConstantDepth)
        Me.pnlIncrementalDepth.Location = New System.Drawing.Point(200, 151)
        Me.pnlIncrementalDepth.Name = "pnlIncrementalDepth"
        Me.pnlIncrementalDepth.Size = New System.Drawing.Size(130, 70)
        Me.pnlIncrementalDepth.Visible = False
        'pboxVaryingDepth
        Me.pboxVaryingDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxVaryingDepth.Image = My.Resources.Resources.VaryingDepth
        Me.pboxVaryingDepth.Location = New System.Drawing.Point(67, 5)
        Me.pboxVaryingDepth.Name = "pboxVaryingDepth"
        Me.pboxVaryingDepth.Size = New System.Drawing.Size(60, 60)
        'pboxConstantDepth
        Me.pboxConstantDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxConstantDepth.Image = My.Resources.Resources.ConstantDepth
        Me.pboxConstantDepth.Location = New System.Drawing.Point(5, 5)
        Me.pboxConstantDepth.Name = "pboxConstantDepth"
        Me.pboxConstantDepth.Size = New System.Drawing.Size(60, 60)
        'cboxIncrementalDepth
        Me.cboxIncrementalDepth.Items.AddRange(New Object() {"Constant", "Varying"})
        Me.cboxIncrementalDepth.Location = New System.Drawing.Point(200, 130)
        Me.cboxIncrementalDepth.Name = "cboxIncrementalDepth"
        Me.cboxIncrementalDepth.Size = New System.Drawing.Size(300, 21)
        Me.cboxIncrementalDepth.TabIndex = 5
        Me.cboxIncrementalDepth.Tag = "String"
        Me.cboxIncrementalDepth.Text = "Constant"
        'lblIncrementalDepth
        Me.lblIncrementalDepth.AutoSize = True
        Me.lblIncrementalDepth.Location = New System.Drawing.Point(20, 133)
        Me.lblIncrementalDepth.Name = "lblIncrementalDepth"
        Me.lblIncrementalDepth.Text = "Incremental Depth Type"
        'btnMillPocket_19
        Me.btnMillPocket_19.Image = My.Resources.Resources.SelectArrow
        Me.btnMillPocket_19.Location = New System.Drawing.Point(500, 80)
        Me.btnMillPocket_19.Name = "btnMillPocket_19"
        Me.btnMillPocket_19.Size = New System.Drawing.Size(31, 20)
        'btnMillPocket_18
        Me.btnMillPocket_18.Image = My.Resources.Resources.SelectArrow
        Me.btnMillPocket_18.Location = New System.Drawing.Point(500, 30)
        Me.btnMillPocket_18.Name = "btnMillPocket_18"
        Me.btnMillPocket_18.Size = New System.Drawing.Size(30, 20)
        'Through_Depth
        Me.Through_Depth.Location = New System.Drawing.Point(200, 105)
        Me.Through_Depth.Name = "Through_Depth"
        Me.Through_Depth.Size = New System.Drawing.Size(300, 20)
        Me.Through_Depth.TabIndex = 4
        Me.Through_Depth.Tag = "Real"
        Me.Through_Depth.Text = "0.0"
        'Top_Material_Z
        Me.Top_Material_Z.Location = New System.Drawing.Point(200, 80)
        Me.Top_Material_Z.Name = "Top_Material_Z"
        Me.Top_Material_Z.Size = New System.Drawing.Size(300, 20)
        Me.Top_Material_Z.TabIndex = 3
        Me.Top_Material_Z.Tag = "Real"
        Me.Top_Material_Z.Text = "0.0"
        'Depth_Of_Cut
        Me.Depth_Of_Cut.Location = New System.Drawing.Point(155, 32)
        Me.Depth_Of_Cut.Name = "Depth_Of_Cut"
        Me.Depth_Of_Cut.Size = New System.Drawing.Size(569, 20)
        Me.Depth_Of_Cut.TabIndex = 34
        Me.Depth_Of_Cut.Tag = "Real"
        Me.Depth_Of_Cut.Text = "0.0"
        'Total_Depth
        Me.Total_Depth.Location = New System.Drawing.Point(200, 30)
        Me.Total_Depth.Name = "Total_Depth"
        Me.Total_Depth.Size = New System.Drawing.Size(300, 20)
        Me.Total_Depth.TabIndex = 1
        Me.Total_Depth.Tag = "Real"
        Me.Total_Depth.Text = "0.0"
        'boxMillPocket_10_size
        Me.boxMillPocket_10_size.AutoSize = True
        Me.boxMillPocket_10_size.Location = New System.Drawing.Point(109, 93)
        Me.boxMillPocket_10_size.Name = "boxMillPocket_10_size"
        Me.boxMillPocket_10_size.Text = "145"
        Me.boxMillPocket_10_size.Visible = False
        'lblMillPocket_36
        Me.lblMillPocket_36.AutoSize = True
        Me.lblMillPocket_36.Location = New System.Drawing.Point(20, 108)
        Me.lblMillPocket_36.Name = "lblMillPocket_36"
        Me.lblMillPocket_36.Text = "Through Depth"
        'lblMillPocket_35
        Me.lblMillPocket_35.AutoSize = True
        Me.lblMillPocket_35.Location = New System.Drawing.Point(20, 83)
        Me.lblMillPocket_35.Name = "lblMillPocket_35"
        Me.lblMillPocket_35.Text = "Top of Material"
        'lblMillPocket_34
        Me.lblMillPocket_34.AutoSize = True
        Me.lblMillPocket_34.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_34.Name = "lblMillPocket_34"
        Me.lblMillPocket_34.Text = "Incremental Depth"
        'lblMillPocket_33
        Me.lblMillPocket_33.AutoSize = True
        Me.lblMillPocket_33.Location = New System.Drawing.Point(20, 33)
        Me.lblMillPocket_33.Name = "lblMillPocket_33"
        Me.lblMillPocket_33.Text = "Total Depth"
        'btnMillPocket_13
        Me.btnMillPocket_13.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_13.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_13.Name = "btnMillPocket_13"
        Me.btnMillPocket_13.Size = New System.Drawing.Size(743, 23)
        Me.btnMillPocket_13.Tag = "Expanded"
        Me.btnMillPocket_13.Text = " Depths"
        Me.btnMillPocket_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_9
        Me.boxMillPocket_9.Controls.Add(Me.Label3)
        Me.boxMillPocket_9.Controls.Add(Me.boxMillPocket_9_size)
        Me.boxMillPocket_9.Controls.Add(Me.Z_StockToLeave)
        Me.boxMillPocket_9.Controls.Add(Me.XY_StockToLeave)
        Me.boxMillPocket_9.Controls.Add(Me.lblMillPocket_23)
        Me.boxMillPocket_9.Controls.Add(Me.lblMillPocket_22)
        Me.boxMillPocket_9.Controls.Add(Me.btnMillPocket_12)
        Me.boxMillPocket_9.Location = New System.Drawing.Point(6, 546)
        Me.boxMillPocket_9.Name = "boxMillPocket_9"
        Me.boxMillPocket_9.Size = New System.Drawing.Size(740, 93)
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Check Allowance"
        Me.Label3.Visible = False
        'boxMillPocket_9_size
        Me.boxMillPocket_9_size.AutoSize = True
        Me.boxMillPocket_9_size.Location = New System.Drawing.Point(0, 77)
        Me.boxMillPocket_9_size.Name = "boxMillPocket_9_size"
        Me.boxMillPocket_9_size.TabIndex = 5
        Me.boxMillPocket_9_size.Text = "62"
        Me.boxMillPocket_9_size.Visible = False
        'Z_StockToLeave
        Me.Z_StockToLeave.Location = New System.Drawing.Point(200, 55)
        Me.Z_StockToLeave.Name = "Z_StockToLeave"
        Me.Z_StockToLeave.Size = New System.Drawing.Size(300, 20)
        Me.Z_StockToLeave.TabIndex = 2
        Me.Z_StockToLeave.Tag = "Real"
        Me.Z_StockToLeave.Text = "0.0"
        'XY_StockToLeave
        Me.XY_StockToLeave.Location = New System.Drawing.Point(200, 30)
        Me.XY_StockToLeave.Name = "XY_StockToLeave"
        Me.XY_StockToLeave.Size = New System.Drawing.Size(300, 20)
        Me.XY_StockToLeave.TabIndex = 1
        Me.XY_StockToLeave.Tag = "Real"
        Me.XY_StockToLeave.Text = "0.0"
        'lblMillPocket_23
        Me.lblMillPocket_23.AutoSize = True
        Me.lblMillPocket_23.Location = New System.Drawing.Point(20, 58)
        Me.lblMillPocket_23.Name = "lblMillPocket_23"
        Me.lblMillPocket_23.Text = "Z Stock Allowance"
        'lblMillPocket_22
        Me.lblMillPocket_22.AutoSize = True
        Me.lblMillPocket_22.Location = New System.Drawing.Point(15, 33)
        Me.lblMillPocket_22.Name = "lblMillPocket_22"
        Me.lblMillPocket_22.Text = "XY Stock Allowance"
        'btnMillPocket_12
        Me.btnMillPocket_12.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_12.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_12.Name = "btnMillPocket_12"
        Me.btnMillPocket_12.Size = New System.Drawing.Size(740, 23)
        Me.btnMillPocket_12.Tag = "Expanded"
        Me.btnMillPocket_12.Text = " Stock Allowance"
        Me.btnMillPocket_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_8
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
        'pnlRampHelix_Image
        Me.pnlRampHelix_Image.Controls.Add(Me.PictureBox_Helix)
        Me.pnlRampHelix_Image.Controls.Add(Me.PictureBox_Ramp)
        Me.pnlRampHelix_Image.Location = New System.Drawing.Point(104, 29)
        Me.pnlRampHelix_Image.Name = "pnlRampHelix_Image"
        Me.pnlRampHelix_Image.Size = New System.Drawing.Size(131, 47)
        Me.pnlRampHelix_Image.TabIndex = 9
        Me.pnlRampHelix_Image.Visible = False
        'PictureBox_Helix
        Me.PictureBox_Helix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Helix.Image = My.Resources.Resources.Helix
        Me.PictureBox_Helix.Location = New System.Drawing.Point(104, 26)
        Me.PictureBox_Helix.Name = "PictureBox_Helix"
        Me.PictureBox_Helix.Size = New System.Drawing.Size(36, 30)
        Me.PictureBox_Helix.TabIndex = 1
        'PictureBox_Ramp
        Me.PictureBox_Ramp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Ramp.Image = My.Resources.Resources.Ramp
        Me.PictureBox_Ramp.Location = New System.Drawing.Point(3, 28)
        Me.PictureBox_Ramp.Name = "PictureBox_Ramp"
        Me.PictureBox_Ramp.Size = New System.Drawing.Size(55, 30)
        'boxMillPocket_8_size
        Me.boxMillPocket_8_size.AutoSize = True
        Me.boxMillPocket_8_size.Location = New System.Drawing.Point(7, 76)
        Me.boxMillPocket_8_size.Name = "boxMillPocket_8_size"
        Me.boxMillPocket_8_size.TabIndex = 5
        Me.boxMillPocket_8_size.Text = "89"
        Me.boxMillPocket_8_size.Visible = False
        'Ramp_Angle
        Me.Ramp_Angle.Location = New System.Drawing.Point(155, 56)
        Me.Ramp_Angle.Name = "Ramp_Angle"
        Me.Ramp_Angle.Size = New System.Drawing.Size(571, 20)
        Me.Ramp_Angle.TabIndex = 31
        Me.Ramp_Angle.Tag = "Real"
        Me.Ramp_Angle.Text = "3.0"
        'lblMillPocket_21
        Me.lblMillPocket_21.AutoSize = True
        Me.lblMillPocket_21.Location = New System.Drawing.Point(15, 56)
        Me.lblMillPocket_21.Name = "lblMillPocket_21"
        Me.lblMillPocket_21.Tag = "String"
        Me.lblMillPocket_21.Text = "Ramp Angle"
        'lblMillPocket_20
        Me.lblMillPocket_20.AutoSize = True
        Me.lblMillPocket_20.Location = New System.Drawing.Point(15, 32)
        Me.lblMillPocket_20.Name = "lblMillPocket_20"
        Me.lblMillPocket_20.Text = "Entry Mode"
        'Plunge_Type
        Me.Plunge_Type.Location = New System.Drawing.Point(155, 29)
        Me.Plunge_Type.Name = "Plunge_Type"
        Me.Plunge_Type.Size = New System.Drawing.Size(571, 21)
        Me.Plunge_Type.Tag = "String"
        Me.Plunge_Type.Text = "Ramp"
        'btnMillPocket_11
        Me.btnMillPocket_11.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_11.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_11.Name = "btnMillPocket_11"
        Me.btnMillPocket_11.Size = New System.Drawing.Size(740, 23)
        Me.btnMillPocket_11.Tag = "Expanded"
        Me.btnMillPocket_11.Text = " Entry/Exit"
        Me.btnMillPocket_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_7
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
        'tboxOverride_Ramp
        Me.tboxOverride_Ramp.Location = New System.Drawing.Point(327, 218)
        Me.tboxOverride_Ramp.Name = "tboxOverride_Ramp"
        Me.tboxOverride_Ramp.ReadOnly = True
        Me.tboxOverride_Ramp.Size = New System.Drawing.Size(212, 20)
        Me.tboxOverride_Ramp.Tag = "String"
        Me.tboxOverride_Ramp.Text = "On top"
        'tboxSideMillStepOver_Override
        Me.tboxSideMillStepOver_Override.Location = New System.Drawing.Point(327, 162)
        Me.tboxSideMillStepOver_Override.Name = "tboxSideMillStepOver_Override"
        Me.tboxSideMillStepOver_Override.ReadOnly = True
        Me.tboxSideMillStepOver_Override.Size = New System.Drawing.Size(212, 20)
        Me.tboxSideMillStepOver_Override.Tag = "String"
        Me.tboxSideMillStepOver_Override.Text = "On top"
        'tboxOverrideSlotFeedrate
        Me.tboxOverrideSlotFeedrate.Location = New System.Drawing.Point(364, 114)
        Me.tboxOverrideSlotFeedrate.Name = "tboxOverrideSlotFeedrate"
        Me.tboxOverrideSlotFeedrate.ReadOnly = True
        Me.tboxOverrideSlotFeedrate.Size = New System.Drawing.Size(212, 20)
        Me.tboxOverrideSlotFeedrate.Tag = "String"
        Me.tboxOverrideSlotFeedrate.Text = "On top"
        Me.tboxOverrideSlotFeedrate.Visible = False
        'tboxOverrideMaxSlotDepth
        Me.tboxOverrideMaxSlotDepth.Location = New System.Drawing.Point(416, 60)
        Me.tboxOverrideMaxSlotDepth.Name = "tboxOverrideMaxSlotDepth"
        Me.tboxOverrideMaxSlotDepth.ReadOnly = True
        Me.tboxOverrideMaxSlotDepth.Size = New System.Drawing.Size(212, 20)
        Me.tboxOverrideMaxSlotDepth.Tag = "String"
        Me.tboxOverrideMaxSlotDepth.Text = "On top"
        Me.tboxOverrideMaxSlotDepth.Visible = False
        'Label1
        Me.Label1.Location = New System.Drawing.Point(723, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "%"
        'Side_mill_Stepover_PCT
        Me.Side_mill_Stepover_PCT.Location = New System.Drawing.Point(666, 189)
        Me.Side_mill_Stepover_PCT.Name = "Side_mill_Stepover_PCT"
        Me.Side_mill_Stepover_PCT.Size = New System.Drawing.Size(51, 20)
        Me.Side_mill_Stepover_PCT.TabIndex = 48
        Me.Side_mill_Stepover_PCT.Tag = "Real"
        Me.Side_mill_Stepover_PCT.Text = "0"
        'pnlSideMill_Image
        Me.pnlSideMill_Image.Controls.Add(Me.PictureBox_SideMIllNO)
        Me.pnlSideMill_Image.Controls.Add(Me.PictureBox_SideMillYES)
        Me.pnlSideMill_Image.Location = New System.Drawing.Point(181, 29)
        Me.pnlSideMill_Image.Name = "pnlSideMill_Image"
        Me.pnlSideMill_Image.Size = New System.Drawing.Size(112, 57)
        Me.pnlSideMill_Image.TabIndex = 24
        Me.pnlSideMill_Image.Visible = False
        'PictureBox_SideMIllNO
        Me.PictureBox_SideMIllNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_SideMIllNO.Image = My.Resources.Resources.SLOTMILL_final
        Me.PictureBox_SideMIllNO.Location = New System.Drawing.Point(74, 18)
        Me.PictureBox_SideMIllNO.Name = "PictureBox_SideMIllNO"
        Me.PictureBox_SideMIllNO.Size = New System.Drawing.Size(24, 27)
        Me.PictureBox_SideMIllNO.TabIndex = 1
        'PictureBox_SideMillYES
        Me.PictureBox_SideMillYES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_SideMillYES.Image = My.Resources.Resources.SIDEMILL_final
        Me.PictureBox_SideMillYES.Location = New System.Drawing.Point(4, 18)
        Me.PictureBox_SideMillYES.Name = "PictureBox_SideMillYES"
        Me.PictureBox_SideMillYES.Size = New System.Drawing.Size(50, 27)
        'Slot_Feedrate_PT
        Me.Slot_Feedrate_PT.Location = New System.Drawing.Point(674, 138)
        Me.Slot_Feedrate_PT.Name = "Slot_Feedrate_PT"
        Me.Slot_Feedrate_PT.Size = New System.Drawing.Size(57, 20)
        Me.Slot_Feedrate_PT.TabIndex = 45
        Me.Slot_Feedrate_PT.Tag = "Real"
        Me.Slot_Feedrate_PT.Text = "0"
        'boxMillPocket_7_size
        Me.boxMillPocket_7_size.AutoSize = True
        Me.boxMillPocket_7_size.Location = New System.Drawing.Point(20, 284)
        Me.boxMillPocket_7_size.Name = "boxMillPocket_7_size"
        Me.boxMillPocket_7_size.TabIndex = 22
        Me.boxMillPocket_7_size.Text = "297"
        Me.boxMillPocket_7_size.Visible = False
        'Dwell_After_Plunge
        Me.Dwell_After_Plunge.Location = New System.Drawing.Point(165, 271)
        Me.Dwell_After_Plunge.Name = "Dwell_After_Plunge"
        Me.Dwell_After_Plunge.Size = New System.Drawing.Size(568, 20)
        Me.Dwell_After_Plunge.TabIndex = 52
        Me.Dwell_After_Plunge.Tag = "Real"
        Me.Dwell_After_Plunge.Text = "0.0"
        'lblMillPocket_32
        Me.lblMillPocket_32.AutoSize = True
        Me.lblMillPocket_32.Location = New System.Drawing.Point(11, 274)
        Me.lblMillPocket_32.Name = "lblMillPocket_32"
        Me.lblMillPocket_32.Tag = "String"
        Me.lblMillPocket_32.Text = "Dwell Time after Ramp"
        'Ramp_Spindle_Speed_SPM
        Me.Ramp_Spindle_Speed_SPM.Location = New System.Drawing.Point(674, 246)
        Me.Ramp_Spindle_Speed_SPM.Name = "Ramp_Spindle_Speed_SPM"
        Me.Ramp_Spindle_Speed_SPM.Size = New System.Drawing.Size(57, 20)
        Me.Ramp_Spindle_Speed_SPM.TabIndex = 51
        Me.Ramp_Spindle_Speed_SPM.Tag = "Integer"
        Me.Ramp_Spindle_Speed_SPM.Text = "0"
        'Ramp_Spindle_Speed_RPM
        Me.Ramp_Spindle_Speed_RPM.Location = New System.Drawing.Point(165, 246)
        Me.Ramp_Spindle_Speed_RPM.Name = "Ramp_Spindle_Speed_RPM"
        Me.Ramp_Spindle_Speed_RPM.Size = New System.Drawing.Size(57, 20)
        Me.Ramp_Spindle_Speed_RPM.TabIndex = 50
        Me.Ramp_Spindle_Speed_RPM.Tag = "Integer"
        Me.Ramp_Spindle_Speed_RPM.Text = "500"
        'lblMillPocket_31
        Me.lblMillPocket_31.AutoSize = True
        Me.lblMillPocket_31.Location = New System.Drawing.Point(11, 248)
        Me.lblMillPocket_31.Name = "lblMillPocket_31"
        Me.lblMillPocket_31.Tag = "String"
        Me.lblMillPocket_31.Text = "Ramp RPM, SPM"
        'OverrideSlotFeedrate
        Me.OverrideSlotFeedrate.Items.AddRange(New Object() {"Yes", "No"})
        Me.OverrideSlotFeedrate.Location = New System.Drawing.Point(165, 111)
        Me.OverrideSlotFeedrate.Name = "OverrideSlotFeedrate"
        Me.OverrideSlotFeedrate.Size = New System.Drawing.Size(568, 21)
        Me.OverrideSlotFeedrate.Tag = "String"
        Me.OverrideSlotFeedrate.Text = "No"
        'lblMillPocket_30
        Me.lblMillPocket_30.AutoSize = True
        Me.lblMillPocket_30.Location = New System.Drawing.Point(11, 114)
        Me.lblMillPocket_30.Name = "lblMillPocket_30"
        Me.lblMillPocket_30.Text = "Override Slot Feedrate"
        'OverrideMaxSlotDepth
        Me.OverrideMaxSlotDepth.Items.AddRange(New Object() {"Yes", "No"})
        Me.OverrideMaxSlotDepth.Location = New System.Drawing.Point(165, 58)
        Me.OverrideMaxSlotDepth.Name = "OverrideMaxSlotDepth"
        Me.OverrideMaxSlotDepth.Size = New System.Drawing.Size(568, 21)
        Me.OverrideMaxSlotDepth.Tag = "String"
        Me.OverrideMaxSlotDepth.Text = "No"
        'lblMillPocket_29
        Me.lblMillPocket_29.AutoSize = True
        Me.lblMillPocket_29.Location = New System.Drawing.Point(11, 61)
        Me.lblMillPocket_29.Name = "lblMillPocket_29"
        Me.lblMillPocket_29.Text = "Override Max Slot Depth"
        'Side_mill_Stepover
        Me.Side_mill_Stepover.Location = New System.Drawing.Point(165, 189)
        Me.Side_mill_Stepover.Name = "Side_mill_Stepover"
        Me.Side_mill_Stepover.Size = New System.Drawing.Size(79, 20)
        Me.Side_mill_Stepover.TabIndex = 47
        Me.Side_mill_Stepover.Tag = "Real"
        Me.Side_mill_Stepover.Text = "0.15"
        'lblMillPocket_16
        Me.lblMillPocket_16.AutoSize = True
        Me.lblMillPocket_16.Location = New System.Drawing.Point(11, 192)
        Me.lblMillPocket_16.Name = "lblMillPocket_16"
        Me.lblMillPocket_16.Tag = ""
        Me.lblMillPocket_16.Text = "Side-Mill Step Over, % Diam."
        'Slot_Feedrate_PM
        Me.Slot_Feedrate_PM.Location = New System.Drawing.Point(165, 138)
        Me.Slot_Feedrate_PM.Name = "Slot_Feedrate_PM"
        Me.Slot_Feedrate_PM.Size = New System.Drawing.Size(57, 20)
        Me.Slot_Feedrate_PM.TabIndex = 44
        Me.Slot_Feedrate_PM.Tag = "Real"
        Me.Slot_Feedrate_PM.Text = "45.0"
        'lblMillPocket_18
        Me.lblMillPocket_18.AutoSize = True
        Me.lblMillPocket_18.Location = New System.Drawing.Point(11, 139)
        Me.lblMillPocket_18.Name = "lblMillPocket_18"
        Me.lblMillPocket_18.Text = "Slot Feedrate PM, PT "
        'Slot_Depth_of_Cut
        Me.Slot_Depth_of_Cut.Location = New System.Drawing.Point(165, 85)
        Me.Slot_Depth_of_Cut.Name = "Slot_Depth_of_Cut"
        Me.Slot_Depth_of_Cut.Size = New System.Drawing.Size(568, 20)
        Me.Slot_Depth_of_Cut.TabIndex = 42
        Me.Slot_Depth_of_Cut.Tag = "Real"
        Me.Slot_Depth_of_Cut.Text = "0.1666667"
        'lblMillPocket_17
        Me.lblMillPocket_17.AutoSize = True
        Me.lblMillPocket_17.Location = New System.Drawing.Point(11, 88)
        Me.lblMillPocket_17.Name = "lblMillPocket_17"
        Me.lblMillPocket_17.Text = "Max Slot Incremental Depth"
        'Override_Ramp
        Me.Override_Ramp.Items.AddRange(New Object() {"Yes", "No"})
        Me.Override_Ramp.Location = New System.Drawing.Point(155, 215)
        Me.Override_Ramp.Name = "Override_Ramp"
        Me.Override_Ramp.Size = New System.Drawing.Size(578, 21)
        Me.Override_Ramp.Tag = "String"
        Me.Override_Ramp.Text = "No"
        'SideMillStepOver_Override
        Me.SideMillStepOver_Override.Items.AddRange(New Object() {"Yes", "No"})
        Me.SideMillStepOver_Override.Location = New System.Drawing.Point(155, 162)
        Me.SideMillStepOver_Override.Name = "SideMillStepOver_Override"
        Me.SideMillStepOver_Override.Size = New System.Drawing.Size(578, 21)
        Me.SideMillStepOver_Override.Tag = "String"
        Me.SideMillStepOver_Override.Text = "No"
        'SideMillOnly
        Me.SideMillOnly.Items.AddRange(New Object() {""})
        Me.SideMillOnly.Location = New System.Drawing.Point(155, 32)
        Me.SideMillOnly.Name = "SideMillOnly"
        Me.SideMillOnly.Size = New System.Drawing.Size(578, 21)
        Me.SideMillOnly.Tag = "String"
        Me.SideMillOnly.Text = "Yes"
        'lblMillPocket_19
        Me.lblMillPocket_19.AutoSize = True
        Me.lblMillPocket_19.Location = New System.Drawing.Point(11, 218)
        Me.lblMillPocket_19.Name = "lblMillPocket_19"
        Me.lblMillPocket_19.Tag = "String"
        Me.lblMillPocket_19.Text = "Override Ramp RPM, SPM"
        'lblMillPocket_15
        Me.lblMillPocket_15.AutoSize = True
        Me.lblMillPocket_15.Location = New System.Drawing.Point(11, 165)
        Me.lblMillPocket_15.Name = "lblMillPocket_15"
        Me.lblMillPocket_15.Text = "Override Side-Mill Step Over"
        'lblMillPocket_14
        Me.lblMillPocket_14.AutoSize = True
        Me.lblMillPocket_14.Location = New System.Drawing.Point(11, 35)
        Me.lblMillPocket_14.Name = "lblMillPocket_14"
        Me.lblMillPocket_14.Text = "Side-Mill Only"
        'btnMillPocket_10
        Me.btnMillPocket_10.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_10.Location = New System.Drawing.Point(-2, 0)
        Me.btnMillPocket_10.Name = "btnMillPocket_10"
        Me.btnMillPocket_10.Size = New System.Drawing.Size(747, 23)
        Me.btnMillPocket_10.Tag = "Expanded"
        Me.btnMillPocket_10.Text = " Override Strategy"
        Me.btnMillPocket_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_6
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
        'pnlClimbConventional_Image
        Me.pnlClimbConventional_Image.Controls.Add(Me.PictureBox_Conventional)
        Me.pnlClimbConventional_Image.Controls.Add(Me.PictureBox_Climb)
        Me.pnlClimbConventional_Image.Location = New System.Drawing.Point(193, 61)
        Me.pnlClimbConventional_Image.Name = "pnlClimbConventional_Image"
        Me.pnlClimbConventional_Image.Size = New System.Drawing.Size(109, 59)
        Me.pnlClimbConventional_Image.TabIndex = 16
        Me.pnlClimbConventional_Image.Visible = False
        'PictureBox_Conventional
        Me.PictureBox_Conventional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Conventional.Image = My.Resources.Resources.Conventional
        Me.PictureBox_Conventional.Location = New System.Drawing.Point(62, 18)
        Me.PictureBox_Conventional.Name = "PictureBox_Conventional"
        Me.PictureBox_Conventional.Size = New System.Drawing.Size(51, 26)
        Me.PictureBox_Conventional.TabIndex = 1
        'PictureBox_Climb
        Me.PictureBox_Climb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Climb.Image = My.Resources.Resources.Climb
        Me.PictureBox_Climb.Location = New System.Drawing.Point(24, 21)
        Me.PictureBox_Climb.Name = "PictureBox_Climb"
        Me.PictureBox_Climb.Size = New System.Drawing.Size(32, 20)
        'boxMillPocket_6_size
        Me.boxMillPocket_6_size.AutoSize = True
        Me.boxMillPocket_6_size.Location = New System.Drawing.Point(15, 122)
        Me.boxMillPocket_6_size.Name = "boxMillPocket_6_size"
        Me.boxMillPocket_6_size.Text = "136"
        Me.boxMillPocket_6_size.Visible = False
        'btnMillPocket_9
        Me.btnMillPocket_9.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_9.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_9.Name = "btnMillPocket_9"
        Me.btnMillPocket_9.Size = New System.Drawing.Size(743, 23)
        Me.btnMillPocket_9.Tag = "Expanded"
        Me.btnMillPocket_9.Text = " Cutting Strategy"
        Me.btnMillPocket_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'High_Feedrate_PT
        Me.High_Feedrate_PT.Location = New System.Drawing.Point(665, 104)
        Me.High_Feedrate_PT.Name = "High_Feedrate_PT"
        Me.High_Feedrate_PT.Size = New System.Drawing.Size(57, 20)
        Me.High_Feedrate_PT.TabIndex = 16
        Me.High_Feedrate_PT.Tag = "Real"
        Me.High_Feedrate_PT.Text = "0"
        Me.High_Feedrate_PT.Visible = False
        'High_Feedrate_PM
        Me.High_Feedrate_PM.Location = New System.Drawing.Point(155, 104)
        Me.High_Feedrate_PM.Name = "High_Feedrate_PM"
        Me.High_Feedrate_PM.Size = New System.Drawing.Size(57, 20)
        Me.High_Feedrate_PM.TabIndex = 15
        Me.High_Feedrate_PM.Tag = "Real"
        Me.High_Feedrate_PM.Text = "500"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(722, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "%"
        'Smoothing_Radius
        Me.Smoothing_Radius.Location = New System.Drawing.Point(155, 78)
        Me.Smoothing_Radius.Name = "Smoothing_Radius"
        Me.Smoothing_Radius.Size = New System.Drawing.Size(566, 20)
        Me.Smoothing_Radius.TabIndex = 14
        Me.Smoothing_Radius.Tag = "Real"
        Me.Smoothing_Radius.Text = ".225"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(722, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "%"
        'Stepover_PCT
        Me.Stepover_PCT.Location = New System.Drawing.Point(667, 55)
        Me.Stepover_PCT.Name = "Stepover_PCT"
        Me.Stepover_PCT.Size = New System.Drawing.Size(55, 20)
        Me.Stepover_PCT.TabIndex = 13
        Me.Stepover_PCT.Tag = "Real"
        Me.Stepover_PCT.Text = "0"
        'Stepover
        Me.Stepover.Location = New System.Drawing.Point(155, 55)
        Me.Stepover.Name = "Stepover"
        Me.Stepover.Size = New System.Drawing.Size(55, 20)
        Me.Stepover.TabIndex = 12
        Me.Stepover.Tag = "Real"
        Me.Stepover.Text = ".15"
        'Toolpath_CCW
        Me.Toolpath_CCW.Location = New System.Drawing.Point(155, 32)
        Me.Toolpath_CCW.Name = "Toolpath_CCW"
        Me.Toolpath_CCW.Size = New System.Drawing.Size(574, 21)
        Me.Toolpath_CCW.Tag = "String"
        Me.Toolpath_CCW.Text = "Climb"
        'lblMillPocket_13
        Me.lblMillPocket_13.AutoSize = True
        Me.lblMillPocket_13.Location = New System.Drawing.Point(15, 107)
        Me.lblMillPocket_13.Name = "lblMillPocket_13"
        Me.lblMillPocket_13.Text = "Transition Feedrate PM"
        'lblMillPocket_12
        Me.lblMillPocket_12.AutoSize = True
        Me.lblMillPocket_12.Location = New System.Drawing.Point(15, 85)
        Me.lblMillPocket_12.Name = "lblMillPocket_12"
        Me.lblMillPocket_12.Text = "Radius % Min"
        'lblMillPocket_11
        Me.lblMillPocket_11.AutoSize = True
        Me.lblMillPocket_11.Location = New System.Drawing.Point(15, 58)
        Me.lblMillPocket_11.Name = "lblMillPocket_11"
        Me.lblMillPocket_11.Text = "Step Over, % of Diameter"
        'lblMillPocket_10
        Me.lblMillPocket_10.AutoSize = True
        Me.lblMillPocket_10.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_10.Name = "lblMillPocket_10"
        Me.lblMillPocket_10.Text = "Cutting Strategy"
        'tabPocket_Pocket
        Me.tabPocket_Pocket.Controls.Add(Me.boxRotaryMachining)
        Me.tabPocket_Pocket.Controls.Add(Me.boxIslandFeatures)
        Me.tabPocket_Pocket.Controls.Add(Me.boxMillPocket_11)
        Me.tabPocket_Pocket.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_Pocket.Name = "tabPocket_Pocket"
        Me.tabPocket_Pocket.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_Pocket.TabIndex = 2
        Me.tabPocket_Pocket.Text = "Pocket"
        'boxRotaryMachining
        Me.boxRotaryMachining.Controls.Add(Me.pnlWorkType_Image)
        Me.boxRotaryMachining.Controls.Add(Me.pnlTypeOfWork_Image)
        Me.boxRotaryMachining.Controls.Add(Me.tboxCylindricalInterpolation)
        Me.boxRotaryMachining.Controls.Add(Me.CylindricalInterpolation)
        Me.boxRotaryMachining.Controls.Add(Me.lblCylindricalInterpolation)
        Me.boxRotaryMachining.Controls.Add(Me.RotaryMachineTolerance)
        Me.boxRotaryMachining.Controls.Add(Me.lblRotaryMachineTolerance)
        Me.boxRotaryMachining.Controls.Add(Me.tboxWorkType)
        Me.boxRotaryMachining.Controls.Add(Me.WorkType)
        Me.boxRotaryMachining.Controls.Add(Me.lblWorkType)
        Me.boxRotaryMachining.Controls.Add(Me.tboxTypeOfWork)
        Me.boxRotaryMachining.Controls.Add(Me.cboxTypeOfWork)
        Me.boxRotaryMachining.Controls.Add(Me.lblTypeOfWork)
        Me.boxRotaryMachining.Controls.Add(Me.tboxWorkingDiameter)
        Me.boxRotaryMachining.Controls.Add(Me.lblWorkingDiameter)
        Me.boxRotaryMachining.Controls.Add(Me.boxRotaryMachining_size)
        Me.boxRotaryMachining.Controls.Add(Me.btnRotaryMachining)
        Me.boxRotaryMachining.Location = New System.Drawing.Point(6, 6)
        Me.boxRotaryMachining.Name = "boxRotaryMachining"
        Me.boxRotaryMachining.Size = New System.Drawing.Size(742, 160)
        'pnlWorkType_Image
        Me.pnlWorkType_Image.Controls.Add(Me.PictureBox_RadialTool)
        Me.pnlWorkType_Image.Controls.Add(Me.PictureBox_RadialWall)
        Me.pnlWorkType_Image.Location = New System.Drawing.Point(200, 101)
        Me.pnlWorkType_Image.Name = "pnlWorkType_Image"
        Me.pnlWorkType_Image.Size = New System.Drawing.Size(130, 70)
        Me.pnlWorkType_Image.Visible = False
        'PictureBox_RadialTool
        Me.PictureBox_RadialTool.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_RadialTool.Image = My.Resources.Resources.RadialTool
        Me.PictureBox_RadialTool.Location = New System.Drawing.Point(67, 5)
        Me.PictureBox_RadialTool.Name = "PictureBox_RadialTool"
        Me.PictureBox_RadialTool.Size = New System.Drawing.Size(60, 60)
        'PictureBox_RadialWall
        Me.PictureBox_RadialWall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_RadialWall.Image = My.Resources.Resources.RadialWall
        Me.PictureBox_RadialWall.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox_RadialWall.Name = "PictureBox_RadialWall"
        Me.PictureBox_RadialWall.Size = New System.Drawing.Size(60, 60)
        'pnlTypeOfWork_Image
        Me.pnlTypeOfWork_Image.Controls.Add(Me.PictureBox_ID)
        Me.pnlTypeOfWork_Image.Controls.Add(Me.PictureBox_OD)
        Me.pnlTypeOfWork_Image.Location = New System.Drawing.Point(200, 76)
        Me.pnlTypeOfWork_Image.Name = "pnlTypeOfWork_Image"
        Me.pnlTypeOfWork_Image.Size = New System.Drawing.Size(130, 70)
        Me.pnlTypeOfWork_Image.Visible = False
        'PictureBox_ID
        Me.PictureBox_ID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_ID.Image = My.Resources.Resources.ID_Image
        Me.PictureBox_ID.Location = New System.Drawing.Point(67, 5)
        Me.PictureBox_ID.Name = "PictureBox_ID"
        Me.PictureBox_ID.Size = New System.Drawing.Size(60, 60)
        'PictureBox_OD
        Me.PictureBox_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_OD.Image = My.Resources.Resources.OD_Image
        Me.PictureBox_OD.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox_OD.Name = "PictureBox_OD"
        Me.PictureBox_OD.Size = New System.Drawing.Size(60, 60)
        'tboxCylindricalInterpolation
        Me.tboxCylindricalInterpolation.Location = New System.Drawing.Point(200, 105)
        Me.tboxCylindricalInterpolation.Name = "tboxCylindricalInterpolation"
        Me.tboxCylindricalInterpolation.ReadOnly = True
        Me.tboxCylindricalInterpolation.Size = New System.Drawing.Size(280, 20)
        Me.tboxCylindricalInterpolation.Tag = "String"
        Me.tboxCylindricalInterpolation.Text = "On top"
        Me.tboxCylindricalInterpolation.Visible = False
        'CylindricalInterpolation
        Me.CylindricalInterpolation.Items.AddRange(New Object() {"Yes", "No"})
        Me.CylindricalInterpolation.Location = New System.Drawing.Point(200, 105)
        Me.CylindricalInterpolation.Name = "CylindricalInterpolation"
        Me.CylindricalInterpolation.Size = New System.Drawing.Size(300, 21)
        Me.CylindricalInterpolation.Tag = "String"
        Me.CylindricalInterpolation.Text = "No"
        Me.CylindricalInterpolation.Visible = False
        'lblCylindricalInterpolation
        Me.lblCylindricalInterpolation.AutoSize = True
        Me.lblCylindricalInterpolation.Location = New System.Drawing.Point(20, 108)
        Me.lblCylindricalInterpolation.Name = "lblCylindricalInterpolation"
        Me.lblCylindricalInterpolation.Text = "Cylindrical Interpolation"
        Me.lblCylindricalInterpolation.Visible = False
        'RotaryMachineTolerance
        Me.RotaryMachineTolerance.Location = New System.Drawing.Point(200, 130)
        Me.RotaryMachineTolerance.Name = "RotaryMachineTolerance"
        Me.RotaryMachineTolerance.Size = New System.Drawing.Size(300, 20)
        Me.RotaryMachineTolerance.TabIndex = 4
        Me.RotaryMachineTolerance.Tag = "Real"
        Me.RotaryMachineTolerance.Text = "0.001"
        'lblRotaryMachineTolerance
        Me.lblRotaryMachineTolerance.AutoSize = True
        Me.lblRotaryMachineTolerance.Location = New System.Drawing.Point(20, 133)
        Me.lblRotaryMachineTolerance.Name = "lblRotaryMachineTolerance"
        Me.lblRotaryMachineTolerance.Text = "Tolerance"
        'tboxWorkType
        Me.tboxWorkType.Location = New System.Drawing.Point(200, 80)
        Me.tboxWorkType.Name = "tboxWorkType"
        Me.tboxWorkType.ReadOnly = True
        Me.tboxWorkType.Size = New System.Drawing.Size(280, 20)
        Me.tboxWorkType.Tag = "String"
        Me.tboxWorkType.Text = "On top"
        'WorkType
        Me.WorkType.Items.AddRange(New Object() {"Radial Wall", "Radial Tool Axis"})
        Me.WorkType.Location = New System.Drawing.Point(200, 80)
        Me.WorkType.Name = "WorkType"
        Me.WorkType.Size = New System.Drawing.Size(300, 21)
        Me.WorkType.TabIndex = 3
        Me.WorkType.Tag = "String"
        Me.WorkType.Text = "Radial Wall"
        'lblWorkType
        Me.lblWorkType.AutoSize = True
        Me.lblWorkType.Location = New System.Drawing.Point(20, 83)
        Me.lblWorkType.Name = "lblWorkType"
        Me.lblWorkType.Text = "Work Type"
        'tboxTypeOfWork
        Me.tboxTypeOfWork.Location = New System.Drawing.Point(200, 55)
        Me.tboxTypeOfWork.Name = "tboxTypeOfWork"
        Me.tboxTypeOfWork.ReadOnly = True
        Me.tboxTypeOfWork.Size = New System.Drawing.Size(280, 20)
        Me.tboxTypeOfWork.Tag = "String"
        Me.tboxTypeOfWork.Text = "On top"
        'cboxTypeOfWork
        Me.cboxTypeOfWork.Items.AddRange(New Object() {"OD", "ID"})
        Me.cboxTypeOfWork.Location = New System.Drawing.Point(200, 55)
        Me.cboxTypeOfWork.Name = "cboxTypeOfWork"
        Me.cboxTypeOfWork.Size = New System.Drawing.Size(300, 21)
        Me.cboxTypeOfWork.TabIndex = 2
        Me.cboxTypeOfWork.Tag = "String"
        Me.cboxTypeOfWork.Text = "OD"
        'lblTypeOfWork
        Me.lblTypeOfWork.AutoSize = True
        Me.lblTypeOfWork.Location = New System.Drawing.Point(20, 58)
        Me.lblTypeOfWork.Name = "lblTypeOfWork"
        Me.lblTypeOfWork.Text = "Type of Work"
        'tboxWorkingDiameter
        Me.tboxWorkingDiameter.Location = New System.Drawing.Point(200, 30)
        Me.tboxWorkingDiameter.Name = "tboxWorkingDiameter"
        Me.tboxWorkingDiameter.Size = New System.Drawing.Size(300, 20)
        Me.tboxWorkingDiameter.TabIndex = 1
        Me.tboxWorkingDiameter.Tag = "Real"
        Me.tboxWorkingDiameter.Text = "0.0"
        'lblWorkingDiameter
        Me.lblWorkingDiameter.AutoSize = True
        Me.lblWorkingDiameter.Location = New System.Drawing.Point(20, 33)
        Me.lblWorkingDiameter.Name = "lblWorkingDiameter"
        Me.lblWorkingDiameter.Text = "Working Diameter"
        'boxRotaryMachining_size
        Me.boxRotaryMachining_size.AutoSize = True
        Me.boxRotaryMachining_size.Location = New System.Drawing.Point(15, 146)
        Me.boxRotaryMachining_size.Name = "boxRotaryMachining_size"
        Me.boxRotaryMachining_size.Text = "160"
        Me.boxRotaryMachining_size.Visible = False
        'btnRotaryMachining
        Me.btnRotaryMachining.Image = My.Resources.Resources.Down_Arrow
        Me.btnRotaryMachining.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRotaryMachining.Location = New System.Drawing.Point(3, 2)
        Me.btnRotaryMachining.Name = "btnRotaryMachining"
        Me.btnRotaryMachining.Size = New System.Drawing.Size(742, 23)
        Me.btnRotaryMachining.Tag = "Expanded"
        Me.btnRotaryMachining.Text = " Rotary Machining"
        Me.btnRotaryMachining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRotaryMachining.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxIslandFeatures
        Me.boxIslandFeatures.Controls.Add(Me.boxIslandFeatures_size)
        Me.boxIslandFeatures.Controls.Add(Me.lbxIslandFeatures)
        Me.boxIslandFeatures.Controls.Add(Me.btnIslandFeatures)
        Me.boxIslandFeatures.Location = New System.Drawing.Point(6, 90)
        Me.boxIslandFeatures.Name = "boxIslandFeatures"
        Me.boxIslandFeatures.Size = New System.Drawing.Size(746, 150)
        Me.boxIslandFeatures.Visible = False
        'boxIslandFeatures_size
        Me.boxIslandFeatures_size.AutoSize = True
        Me.boxIslandFeatures_size.Location = New System.Drawing.Point(6, 132)
        Me.boxIslandFeatures_size.Name = "boxIslandFeatures_size"
        Me.boxIslandFeatures_size.Text = "150"
        Me.boxIslandFeatures_size.Visible = False
        'lbxIslandFeatures
        Me.lbxIslandFeatures.ColumnWidth = 100
        Me.lbxIslandFeatures.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lbxIslandFeatures.Location = New System.Drawing.Point(20, 30)
        Me.lbxIslandFeatures.MultiColumn = True
        Me.lbxIslandFeatures.Name = "lbxIslandFeatures"
        Me.lbxIslandFeatures.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxIslandFeatures.Size = New System.Drawing.Size(700, 115)
        Me.lbxIslandFeatures.Tag = "Island"
        'btnIslandFeatures
        Me.btnIslandFeatures.Image = My.Resources.Resources.Down_Arrow
        Me.btnIslandFeatures.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIslandFeatures.Location = New System.Drawing.Point(0, 0)
        Me.btnIslandFeatures.Name = "btnIslandFeatures"
        Me.btnIslandFeatures.Size = New System.Drawing.Size(740, 23)
        Me.btnIslandFeatures.Tag = "Expanded"
        Me.btnIslandFeatures.Text = " Island Features"
        Me.btnIslandFeatures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIslandFeatures.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_11
        Me.boxMillPocket_11.Controls.Add(Me.Button1)
        Me.boxMillPocket_11.Controls.Add(Me.tboxReadTaperFromFeature)
        Me.boxMillPocket_11.Controls.Add(Me.cbxReadTaperFromFeature)
        Me.boxMillPocket_11.Controls.Add(Me.lblReadTaperFromFeature)
        Me.boxMillPocket_11.Controls.Add(Me.Outer_Wall_Taper_Angle)
        Me.boxMillPocket_11.Controls.Add(Me.boxMillPocket_11_size)
        Me.boxMillPocket_11.Controls.Add(Me.lblMillPocket_24)
        Me.boxMillPocket_11.Controls.Add(Me.btnMillPocket_14)
        Me.boxMillPocket_11.Location = New System.Drawing.Point(6, 6)
        Me.boxMillPocket_11.Name = "boxMillPocket_11"
        Me.boxMillPocket_11.Size = New System.Drawing.Size(746, 84)
        'Button1
        Me.Button1.Image = My.Resources.Resources.SelectArrow
        Me.Button1.Location = New System.Drawing.Point(709, 55)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 20)
        Me.Button1.Visible = False
        'tboxReadTaperFromFeature
        Me.tboxReadTaperFromFeature.Location = New System.Drawing.Point(200, 30)
        Me.tboxReadTaperFromFeature.Name = "tboxReadTaperFromFeature"
        Me.tboxReadTaperFromFeature.ReadOnly = True
        Me.tboxReadTaperFromFeature.Size = New System.Drawing.Size(280, 20)
        Me.tboxReadTaperFromFeature.Tag = "String"
        Me.tboxReadTaperFromFeature.Text = "On top"
        'cbxReadTaperFromFeature
        Me.cbxReadTaperFromFeature.Items.AddRange(New Object() {"Yes", "No"})
        Me.cbxReadTaperFromFeature.Location = New System.Drawing.Point(200, 30)
        Me.cbxReadTaperFromFeature.Name = "cbxReadTaperFromFeature"
        Me.cbxReadTaperFromFeature.Size = New System.Drawing.Size(300, 21)
        Me.cbxReadTaperFromFeature.TabIndex = 1
        Me.cbxReadTaperFromFeature.Tag = "String"
        Me.cbxReadTaperFromFeature.Text = "No"
        'lblReadTaperFromFeature
        Me.lblReadTaperFromFeature.AutoSize = True
        Me.lblReadTaperFromFeature.Location = New System.Drawing.Point(20, 33)
        Me.lblReadTaperFromFeature.Name = "lblReadTaperFromFeature"
        Me.lblReadTaperFromFeature.Text = "Read Taper from Feature"
        'Outer_Wall_Taper_Angle
        Me.Outer_Wall_Taper_Angle.Location = New System.Drawing.Point(200, 55)
        Me.Outer_Wall_Taper_Angle.Name = "Outer_Wall_Taper_Angle"
        Me.Outer_Wall_Taper_Angle.Size = New System.Drawing.Size(300, 20)
        Me.Outer_Wall_Taper_Angle.TabIndex = 2
        Me.Outer_Wall_Taper_Angle.Tag = "Real"
        Me.Outer_Wall_Taper_Angle.Text = "0.0"
        'boxMillPocket_11_size
        Me.boxMillPocket_11_size.AutoSize = True
        Me.boxMillPocket_11_size.Location = New System.Drawing.Point(95, 62)
        Me.boxMillPocket_11_size.Name = "boxMillPocket_11_size"
        Me.boxMillPocket_11_size.Text = "84"
        Me.boxMillPocket_11_size.Visible = False
        'lblMillPocket_24
        Me.lblMillPocket_24.AutoSize = True
        Me.lblMillPocket_24.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_24.Name = "lblMillPocket_24"
        Me.lblMillPocket_24.Text = "Wall Taper Angle"
        'btnMillPocket_14
        Me.btnMillPocket_14.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_14.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_14.Name = "btnMillPocket_14"
        Me.btnMillPocket_14.Size = New System.Drawing.Size(746, 23)
        Me.btnMillPocket_14.Tag = "Expanded"
        Me.btnMillPocket_14.Text = " Feature Options"
        Me.btnMillPocket_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'tabPocket_Links
        Me.tabPocket_Links.Controls.Add(Me.boxMillPocket_13)
        Me.tabPocket_Links.Controls.Add(Me.boxMillPocket_12)
        Me.tabPocket_Links.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_Links.Name = "tabPocket_Links"
        Me.tabPocket_Links.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_Links.TabIndex = 3
        Me.tabPocket_Links.Text = "Links"
        'boxMillPocket_13
        Me.boxMillPocket_13.Controls.Add(Me.pnlRegionZLevel_Image)
        Me.boxMillPocket_13.Controls.Add(Me.boxMillPocket_13_size)
        Me.boxMillPocket_13.Controls.Add(Me.Machining_Priority)
        Me.boxMillPocket_13.Controls.Add(Me.lblMillPocket_28)
        Me.boxMillPocket_13.Controls.Add(Me.btnMillPocket_16)
        Me.boxMillPocket_13.Location = New System.Drawing.Point(6, 145)
        Me.boxMillPocket_13.Name = "boxMillPocket_13"
        Me.boxMillPocket_13.Size = New System.Drawing.Size(670, 128)
        'pnlRegionZLevel_Image
        Me.pnlRegionZLevel_Image.Controls.Add(Me.pbxRegion)
        Me.pnlRegionZLevel_Image.Controls.Add(Me.pbxZLevel)
        Me.pnlRegionZLevel_Image.Location = New System.Drawing.Point(155, 56)
        Me.pnlRegionZLevel_Image.Name = "pnlRegionZLevel_Image"
        Me.pnlRegionZLevel_Image.Size = New System.Drawing.Size(171, 51)
        Me.pnlRegionZLevel_Image.Visible = False
        'pbxRegion
        Me.pbxRegion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxRegion.Image = My.Resources.Resources.Region_final
        Me.pbxRegion.Location = New System.Drawing.Point(4, 23)
        Me.pbxRegion.Name = "pbxRegion"
        Me.pbxRegion.Size = New System.Drawing.Size(83, 50)
        'pbxZLevel
        Me.pbxZLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxZLevel.Image = My.Resources.Resources.Z_Level_final
        Me.pbxZLevel.Location = New System.Drawing.Point(93, 23)
        Me.pbxZLevel.Name = "pbxZLevel"
        Me.pbxZLevel.Size = New System.Drawing.Size(80, 50)
        Me.pbxZLevel.TabIndex = 1
        'boxMillPocket_13_size
        Me.boxMillPocket_13_size.AutoSize = True
        Me.boxMillPocket_13_size.Location = New System.Drawing.Point(18, 44)
        Me.boxMillPocket_13_size.Name = "boxMillPocket_13_size"
        Me.boxMillPocket_13_size.Text = "128"
        Me.boxMillPocket_13_size.Visible = False
        'Machining_Priority
        Me.Machining_Priority.Location = New System.Drawing.Point(155, 29)
        Me.Machining_Priority.Name = "Machining_Priority"
        Me.Machining_Priority.Size = New System.Drawing.Size(495, 21)
        Me.Machining_Priority.Tag = "String"
        Me.Machining_Priority.Text = "Region"
        'lblMillPocket_28
        Me.lblMillPocket_28.AutoSize = True
        Me.lblMillPocket_28.Location = New System.Drawing.Point(15, 32)
        Me.lblMillPocket_28.Name = "lblMillPocket_28"
        Me.lblMillPocket_28.Text = "Machining Priority"
        'btnMillPocket_16
        Me.btnMillPocket_16.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_16.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_16.Name = "btnMillPocket_16"
        Me.btnMillPocket_16.Size = New System.Drawing.Size(669, 23)
        Me.btnMillPocket_16.Tag = "Expanded"
        Me.btnMillPocket_16.Text = " Passes Order"
        Me.btnMillPocket_16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'boxMillPocket_12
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
        'boxMillPocket_12_size
        Me.boxMillPocket_12_size.AutoSize = True
        Me.boxMillPocket_12_size.Location = New System.Drawing.Point(97, 56)
        Me.boxMillPocket_12_size.Name = "boxMillPocket_12_size"
        Me.boxMillPocket_12_size.Text = "133"
        Me.boxMillPocket_12_size.Visible = False
        'btnMillPocket_17
        Me.btnMillPocket_17.Image = My.Resources.Resources.SelectArrow
        Me.btnMillPocket_17.Location = New System.Drawing.Point(699, 31)
        Me.btnMillPocket_17.Name = "btnMillPocket_17"
        Me.btnMillPocket_17.Size = New System.Drawing.Size(30, 20)
        Me.btnMillPocket_17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Reposition_Clearance
        Me.Reposition_Clearance.Location = New System.Drawing.Point(155, 78)
        Me.Reposition_Clearance.Name = "Reposition_Clearance"
        Me.Reposition_Clearance.Size = New System.Drawing.Size(574, 20)
        Me.Reposition_Clearance.TabIndex = 45
        Me.Reposition_Clearance.Tag = "Real"
        Me.Reposition_Clearance.Text = "0.01"
        'Plunge_Clearance
        Me.Plunge_Clearance.Location = New System.Drawing.Point(155, 55)
        Me.Plunge_Clearance.Name = "Plunge_Clearance"
        Me.Plunge_Clearance.Size = New System.Drawing.Size(574, 20)
        Me.Plunge_Clearance.TabIndex = 44
        Me.Plunge_Clearance.Tag = "Real"
        Me.Plunge_Clearance.Text = "0.10000"
        'Rapid_Plane_Z
        Me.Rapid_Plane_Z.Location = New System.Drawing.Point(155, 32)
        Me.Rapid_Plane_Z.Name = "Rapid_Plane_Z"
        Me.Rapid_Plane_Z.Size = New System.Drawing.Size(538, 20)
        Me.Rapid_Plane_Z.TabIndex = 43
        Me.Rapid_Plane_Z.Tag = "Real"
        Me.Rapid_Plane_Z.Text = "1.00000"
        'lblMillPocket_27
        Me.lblMillPocket_27.AutoSize = True
        Me.lblMillPocket_27.Location = New System.Drawing.Point(15, 80)
        Me.lblMillPocket_27.Name = "lblMillPocket_27"
        Me.lblMillPocket_27.Text = "Floor Clearance"
        'lblMillPocket_26
        Me.lblMillPocket_26.AutoSize = True
        Me.lblMillPocket_26.Location = New System.Drawing.Point(15, 56)
        Me.lblMillPocket_26.Name = "lblMillPocket_26"
        Me.lblMillPocket_26.Text = "Clearance"
        'lblMillPocket_25
        Me.lblMillPocket_25.AutoSize = True
        Me.lblMillPocket_25.Location = New System.Drawing.Point(15, 35)
        Me.lblMillPocket_25.Name = "lblMillPocket_25"
        Me.lblMillPocket_25.Text = "Full Clearance"
        'btnMillPocket_15
        Me.btnMillPocket_15.Image = My.Resources.Resources.Down_Arrow
        Me.btnMillPocket_15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_15.Location = New System.Drawing.Point(0, 0)
        Me.btnMillPocket_15.Name = "btnMillPocket_15"
        Me.btnMillPocket_15.Size = New System.Drawing.Size(742, 23)
        Me.btnMillPocket_15.Tag = "Expanded"
        Me.btnMillPocket_15.Text = " Clearances"
        Me.btnMillPocket_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMillPocket_15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'tabPocket_Calculator
        Me.tabPocket_Calculator.Controls.Add(Me.boxChipControl)
        Me.tabPocket_Calculator.Location = New System.Drawing.Point(23, 4)
        Me.tabPocket_Calculator.Name = "tabPocket_Calculator"
        Me.tabPocket_Calculator.Size = New System.Drawing.Size(749, 882)
        Me.tabPocket_Calculator.TabIndex = 4
        Me.tabPocket_Calculator.Text = "Calculator"
        'boxChipControl
        Me.boxChipControl.Controls.Add(Me.tboxCalculateWhich)
        Me.boxChipControl.Controls.Add(Me.cboxCalculateWhich)
        Me.boxChipControl.Controls.Add(Me.Label2)
        Me.boxChipControl.Controls.Add(Me.boxChipControl_size)
        Me.boxChipControl.Controls.Add(Me.ccMaterialRemovalRate)
        Me.boxChipControl.Controls.Add(Me.Label13)
        Me.boxChipControl.Controls.Add(Me.btnCancelChipControl)
        Me.boxChipControl.Controls.Add(Me.btnApplyChipControl)
        Me.boxChipControl.Controls.Add(Me.btnCalculateChipControl)
        Me.boxChipControl.Controls.Add(Me.ccChipThickness)
        Me.boxChipControl.Controls.Add(Me.Label9)
        Me.boxChipControl.Controls.Add(Me.Label4)
        Me.boxChipControl.Controls.Add(Me.ccStepoverPercent)
        Me.boxChipControl.Controls.Add(Me.ccXYFeedPT)
        Me.boxChipControl.Controls.Add(Me.ccCutSpeedSPM)
        Me.boxChipControl.Controls.Add(Me.ccStepover)
        Me.boxChipControl.Controls.Add(Me.ccXYFeedPM)
        Me.boxChipControl.Controls.Add(Me.ccCutSpeedRPM)
        Me.boxChipControl.Controls.Add(Me.Label5)
        Me.boxChipControl.Controls.Add(Me.Label8)
        Me.boxChipControl.Controls.Add(Me.Label10)
        Me.boxChipControl.Controls.Add(Me.Label11)
        Me.boxChipControl.Controls.Add(Me.Label12)
        Me.boxChipControl.Controls.Add(Me.btnChipControl)
        Me.boxChipControl.Location = New System.Drawing.Point(6, 6)
        Me.boxChipControl.Name = "boxChipControl"
        Me.boxChipControl.Size = New System.Drawing.Size(742, 330)
        Me.boxChipControl.Text = "330"
        'tboxCalculateWhich
        Me.tboxCalculateWhich.Location = New System.Drawing.Point(200, 30)
        Me.tboxCalculateWhich.Name = "tboxCalculateWhich"
        Me.tboxCalculateWhich.ReadOnly = True
        Me.tboxCalculateWhich.Size = New System.Drawing.Size(280, 20)
        Me.tboxCalculateWhich.Tag = "String"
        Me.tboxCalculateWhich.Text = "On top"
        'cboxCalculateWhich
        Me.cboxCalculateWhich.Items.AddRange(New Object() {"Cut Speed", "Feedrate", "Stepover", "Chip Thickness"})
        Me.cboxCalculateWhich.Location = New System.Drawing.Point(200, 30)
        Me.cboxCalculateWhich.Name = "cboxCalculateWhich"
        Me.cboxCalculateWhich.Size = New System.Drawing.Size(300, 21)
        Me.cboxCalculateWhich.TabIndex = 1
        Me.cboxCalculateWhich.Tag = "String"
        Me.cboxCalculateWhich.Text = "Chip Thickness"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Calculate"
        'boxChipControl_size
        Me.boxChipControl_size.AutoSize = True
        Me.boxChipControl_size.Location = New System.Drawing.Point(15, 316)
        Me.boxChipControl_size.Name = "boxChipControl_size"
        Me.boxChipControl_size.Text = "330"
        Me.boxChipControl_size.Visible = False
        'ccMaterialRemovalRate
        Me.ccMaterialRemovalRate.Location = New System.Drawing.Point(200, 190)
        Me.ccMaterialRemovalRate.Name = "ccMaterialRemovalRate"
        Me.ccMaterialRemovalRate.ReadOnly = True
        Me.ccMaterialRemovalRate.Size = New System.Drawing.Size(300, 20)
        Me.ccMaterialRemovalRate.Tag = "Real"
        Me.ccMaterialRemovalRate.Text = "0.0"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 193)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Material Removal Rate"
        'btnCancelChipControl
        Me.btnCancelChipControl.Location = New System.Drawing.Point(195, 230)
        Me.btnCancelChipControl.Name = "btnCancelChipControl"
        Me.btnCancelChipControl.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelChipControl.Text = "Cancel"
        'btnApplyChipControl
        Me.btnApplyChipControl.Location = New System.Drawing.Point(100, 230)
        Me.btnApplyChipControl.Name = "btnApplyChipControl"
        Me.btnApplyChipControl.Size = New System.Drawing.Size(75, 23)
        Me.btnApplyChipControl.Text = "Apply"
        'btnCalculateChipControl
        Me.btnCalculateChipControl.Location = New System.Drawing.Point(100, 160)
        Me.btnCalculateChipControl.Name = "btnCalculateChipControl"
        Me.btnCalculateChipControl.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculateChipControl.Text = "Calculate"
        'ccChipThickness
        Me.ccChipThickness.Location = New System.Drawing.Point(200, 130)
        Me.ccChipThickness.Name = "ccChipThickness"
        Me.ccChipThickness.Size = New System.Drawing.Size(300, 20)
        Me.ccChipThickness.TabIndex = 8
        Me.ccChipThickness.Tag = "Real"
        Me.ccChipThickness.Text = "0.0"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Chip Thickness"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(640, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "%"
        'ccStepoverPercent
        Me.ccStepoverPercent.Location = New System.Drawing.Point(360, 105)
        Me.ccStepoverPercent.Name = "ccStepoverPercent"
        Me.ccStepoverPercent.Size = New System.Drawing.Size(130, 20)
        Me.ccStepoverPercent.TabIndex = 7
        Me.ccStepoverPercent.Tag = "Real"
        Me.ccStepoverPercent.Text = "0.0"
        'ccXYFeedPT
        Me.ccXYFeedPT.Location = New System.Drawing.Point(360, 80)
        Me.ccXYFeedPT.Name = "ccXYFeedPT"
        Me.ccXYFeedPT.Size = New System.Drawing.Size(150, 20)
        Me.ccXYFeedPT.TabIndex = 5
        Me.ccXYFeedPT.Tag = "Real"
        Me.ccXYFeedPT.Text = "0.0"
        'ccCutSpeedSPM
        Me.ccCutSpeedSPM.Location = New System.Drawing.Point(360, 55)
        Me.ccCutSpeedSPM.Name = "ccCutSpeedSPM"
        Me.ccCutSpeedSPM.Size = New System.Drawing.Size(150, 20)
        Me.ccCutSpeedSPM.TabIndex = 3
        Me.ccCutSpeedSPM.Tag = "Integer"
        Me.ccCutSpeedSPM.Text = "0"
        'ccStepover
        Me.ccStepover.Location = New System.Drawing.Point(200, 105)
        Me.ccStepover.Name = "ccStepover"
        Me.ccStepover.Size = New System.Drawing.Size(150, 20)
        Me.ccStepover.TabIndex = 6
        Me.ccStepover.Tag = "Real"
        Me.ccStepover.Text = "0.0"
        'ccXYFeedPM
        Me.ccXYFeedPM.Location = New System.Drawing.Point(200, 80)
        Me.ccXYFeedPM.Name = "ccXYFeedPM"
        Me.ccXYFeedPM.Size = New System.Drawing.Size(150, 20)
        Me.ccXYFeedPM.TabIndex = 4
        Me.ccXYFeedPM.Tag = "Real"
        Me.ccXYFeedPM.Text = "0.0"
        'ccCutSpeedRPM
        Me.ccCutSpeedRPM.Location = New System.Drawing.Point(200, 55)
        Me.ccCutSpeedRPM.Name = "ccCutSpeedRPM"
        Me.ccCutSpeedRPM.Size = New System.Drawing.Size(150, 20)
        Me.ccCutSpeedRPM.TabIndex = 2
        Me.ccCutSpeedRPM.Tag = "Integer"
        Me.ccCutSpeedRPM.Text = "0"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(90, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "PM, PT"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(90, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "RPM, SPM"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Step Over, % of Diameter"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "XY Feedrate"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Cut Speed"
        'btnChipControl
        Me.btnChipControl.Image = My.Resources.Resources.Down_Arrow
        Me.btnChipControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChipControl.Location = New System.Drawing.Point(3, 2)
        Me.btnChipControl.Name = "btnChipControl"
        Me.btnChipControl.Size = New System.Drawing.Size(742, 23)
        Me.btnChipControl.Tag = "Expanded"
        Me.btnChipControl.Text = " Chip Control"
        Me.btnChipControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChipControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        'Previous_OperationID
        Me.Previous_OperationID.Location = New System.Drawing.Point(200, 0)
        Me.Previous_OperationID.Name = "Previous_OperationID"
        Me.Previous_OperationID.Size = New System.Drawing.Size(300, 20)
        Me.Previous_OperationID.Tag = "Integer"
        Me.Previous_OperationID.Text = "-666"
        Me.Previous_OperationID.Visible = False
        'lbxPrevious_OperationID
        Me.lbxPrevious_OperationID.Name = "lbxPrevious_OperationID"
        Me.lbxPrevious_OperationID.Tag = "Operation_ID"
        Me.lbxPrevious_OperationID.Visible = False
        'Previous_SmoothingRadius
        Me.Previous_SmoothingRadius.Location = New System.Drawing.Point(200, 0)
        Me.Previous_SmoothingRadius.Name = "Previous_SmoothingRadius"
        Me.Previous_SmoothingRadius.Size = New System.Drawing.Size(300, 20)
        Me.Previous_SmoothingRadius.Tag = "Real"
        Me.Previous_SmoothingRadius.Text = "0.0"
        Me.Previous_SmoothingRadius.Visible = False
        'Previous_ToolDiameter
        Me.Previous_ToolDiameter.Location = New System.Drawing.Point(200, 0)
        Me.Previous_ToolDiameter.Name = "Previous_ToolDiameter"
        Me.Previous_ToolDiameter.Size = New System.Drawing.Size(300, 20)
        Me.Previous_ToolDiameter.Tag = "Real"
        Me.Previous_ToolDiameter.Text = "0.0"
        Me.Previous_ToolDiameter.Visible = False
        'Previous_XYStockToLeave
        Me.Previous_XYStockToLeave.Location = New System.Drawing.Point(200, 0)
        Me.Previous_XYStockToLeave.Name = "Previous_XYStockToLeave"
        Me.Previous_XYStockToLeave.Size = New System.Drawing.Size(300, 20)
        Me.Previous_XYStockToLeave.Tag = "Real"
        Me.Previous_XYStockToLeave.Text = "0.0"
        Me.Previous_XYStockToLeave.Visible = False
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(132, 26)
        'DeleteToolStripMenuItem
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.X_Cancel
        Me.DeleteToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        ' Blank placeholder art: the images of the tab marker are not part of the project.
        Me.ImageList1.Images.Add("Link_Normal.jpg", New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add("Link_Highlight.jpg", New System.Drawing.Bitmap(16, 16))
        'TimerForRenroraCall
        Me.TimerForRenroraCall.Interval = 1000
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        'Status
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(0, 17)
        'ContextMenuStrip2
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ExpandAllToolStripMenuItem, Me.CollapseAllToolStripMenuItem, Me.ToolStripMenuItem4, Me.ResetAllToolStripMenuItem, Me.SystemDefaultAllToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(171, 246)
        'OpenToolStripMenuItem
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        'SaveToolStripMenuItem
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveToolStripMenuItem.Text = "Save..."
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem2.Text = "Print..."
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem3.Text = "---------------"
        'ExpandAllToolStripMenuItem
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExpandAllToolStripMenuItem.Text = "Expand All"
        'CollapseAllToolStripMenuItem
        Me.CollapseAllToolStripMenuItem.Name = "CollapseAllToolStripMenuItem"
        Me.CollapseAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CollapseAllToolStripMenuItem.Text = "Collapse All"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem4.Text = "---------------"
        'ResetAllToolStripMenuItem
        Me.ResetAllToolStripMenuItem.Name = "ResetAllToolStripMenuItem"
        Me.ResetAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ResetAllToolStripMenuItem.Text = "Reset All"
        'SystemDefaultAllToolStripMenuItem
        Me.SystemDefaultAllToolStripMenuItem.Name = "SystemDefaultAllToolStripMenuItem"
        Me.SystemDefaultAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SystemDefaultAllToolStripMenuItem.Text = "System Default All"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem5.Text = "---------------"
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "Close"
        'frm2dMillPocket
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 912)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlTabStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.boxMillPocket_5)
        Me.Controls.Add(Me.tabMillPocketing)
        Me.Controls.Add(Me.Previous_OperationID)
        Me.Controls.Add(Me.lbxPrevious_OperationID)
        Me.Controls.Add(Me.Previous_SmoothingRadius)
        Me.Controls.Add(Me.Previous_ToolDiameter)
        Me.Controls.Add(Me.Previous_XYStockToLeave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm2dMillPocket"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StatusStrip.ResumeLayout(False)
        Me.boxMillPocket_5.ResumeLayout(False)
        Me.tabMillPocketing.ResumeLayout(False)
        Me.tabPocket_General.ResumeLayout(False)
        Me.boxWorkSetup.ResumeLayout(False)
        Me.Progress_1.ResumeLayout(False)
        Me.boxMillPocket_4.ResumeLayout(False)
        Me.boxMillPocket_3.ResumeLayout(False)
        Me.boxMillPocket_2.ResumeLayout(False)
        Me.boxMillPocket_1.ResumeLayout(False)
        Me.tabPocket_Strategy.ResumeLayout(False)
        Me.boxPolarInterpolation.ResumeLayout(False)
        Me.boxMillPocket_10.ResumeLayout(False)
        Me.pnlIncrementalDepth.ResumeLayout(False)
        Me.boxMillPocket_9.ResumeLayout(False)
        Me.boxMillPocket_8.ResumeLayout(False)
        Me.pnlRampHelix_Image.ResumeLayout(False)
        Me.boxMillPocket_7.ResumeLayout(False)
        Me.pnlSideMill_Image.ResumeLayout(False)
        Me.boxMillPocket_6.ResumeLayout(False)
        Me.pnlClimbConventional_Image.ResumeLayout(False)
        Me.tabPocket_Pocket.ResumeLayout(False)
        Me.boxRotaryMachining.ResumeLayout(False)
        Me.pnlWorkType_Image.ResumeLayout(False)
        Me.pnlTypeOfWork_Image.ResumeLayout(False)
        Me.boxIslandFeatures.ResumeLayout(False)
        Me.boxMillPocket_11.ResumeLayout(False)
        Me.tabPocket_Links.ResumeLayout(False)
        Me.boxMillPocket_13.ResumeLayout(False)
        Me.pnlRegionZLevel_Image.ResumeLayout(False)
        Me.boxMillPocket_12.ResumeLayout(False)
        Me.tabPocket_Calculator.ResumeLayout(False)
        Me.boxChipControl.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
