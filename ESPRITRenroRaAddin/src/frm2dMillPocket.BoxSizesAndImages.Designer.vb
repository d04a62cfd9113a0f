Partial Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Friend WithEvents boxMillPocket_3_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_1_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_2_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_4_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_6_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_7_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_10_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_9_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_8_size As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_11_size As System.Windows.Forms.Label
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
    Friend WithEvents lbxIslandFeatures As System.Windows.Forms.ListBox
    Friend WithEvents btnIslandFeatures As System.Windows.Forms.Button
    Friend WithEvents boxIslandFeatures_size As System.Windows.Forms.Label
    Friend WithEvents pnlSideMill_Image As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SideMillYES As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SideMIllNO As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Side_mill_Stepover_PCT As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Lightbulb As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Cancel As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_OK As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Help As System.Windows.Forms.PictureBox
    Friend WithEvents tboxSideMillStepOver_Override As System.Windows.Forms.TextBox

End Class
