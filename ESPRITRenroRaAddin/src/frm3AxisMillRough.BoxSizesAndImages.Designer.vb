Partial Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    Friend WithEvents boxMillPocket_12_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_13_size As System.Windows.Forms.Label
    Friend WithEvents Slot_Feedrate_PT As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox_Helix As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Ramp As System.Windows.Forms.PictureBox
    Friend WithEvents ImageToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents pnlRegionZLevel_Image As System.Windows.Forms.Panel
    Friend WithEvents pbxRegion As System.Windows.Forms.PictureBox
    Friend WithEvents pbxZLevel As System.Windows.Forms.PictureBox
    Friend WithEvents pnlRampHelix_Image As System.Windows.Forms.Panel
    Friend WithEvents pnlClimbConventional_Image As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Conventional As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Climb As System.Windows.Forms.PictureBox
    Friend WithEvents boxIslandFeatures As System.Windows.Forms.GroupBox
    Friend WithEvents lbxBoundaryIslandFeatures As System.Windows.Forms.ListBox
    Friend WithEvents btnIslandFeatures As System.Windows.Forms.Button
    Friend WithEvents boxIslandFeatures_size As System.Windows.Forms.Label
    Friend WithEvents pnlSideMill_Image As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SideMillYES As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SideMIllNO As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Side_mill_Stepover_PCT As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Lightbulb As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Cancel As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_OK As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Help As System.Windows.Forms.PictureBox
    Friend WithEvents Bottom_Z_Limit As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_19 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxFinalStepHeight As System.Windows.Forms.ComboBox
    Friend WithEvents FinalStepHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
