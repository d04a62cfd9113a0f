Partial Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Friend WithEvents tboxUseFeedAndSpeed As TextBox
    Friend WithEvents tboxOverrideMaxSlotDepth As System.Windows.Forms.TextBox
    Friend WithEvents tboxOverrideSlotFeedrate As System.Windows.Forms.TextBox
    Friend WithEvents tboxOverride_Ramp As System.Windows.Forms.TextBox
    Friend WithEvents tboxToolName As System.Windows.Forms.TextBox
    Friend WithEvents Previous_ToolDiameter As System.Windows.Forms.TextBox
    Friend WithEvents Previous_SmoothingRadius As System.Windows.Forms.TextBox
    Friend WithEvents Previous_XYStockToLeave As System.Windows.Forms.TextBox
    Friend WithEvents Previous_OperationID As System.Windows.Forms.TextBox
    Friend WithEvents pnlTabStrip As System.Windows.Forms.Panel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FillerPanel As System.Windows.Forms.Panel
    Friend WithEvents lblReadTaperFromFeature As System.Windows.Forms.Label
    Friend WithEvents tboxReadTaperFromFeature As System.Windows.Forms.TextBox
    Friend WithEvents cbxReadTaperFromFeature As System.Windows.Forms.ComboBox
    Friend WithEvents boxRotaryMachining As System.Windows.Forms.GroupBox
    Friend WithEvents tboxTypeOfWork As System.Windows.Forms.TextBox
    Friend WithEvents cboxTypeOfWork As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypeOfWork As System.Windows.Forms.Label
    Friend WithEvents boxRotaryMachining_size As System.Windows.Forms.Label
    Friend WithEvents tboxWorkingDiameter As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkingDiameter As System.Windows.Forms.Label
    Friend WithEvents btnRotaryMachining As System.Windows.Forms.Button
    Friend WithEvents tboxFeedUnit As System.Windows.Forms.TextBox
    Friend WithEvents FeedUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblFeedUnit As System.Windows.Forms.Label
    Friend WithEvents lblRotaryMachineTolerance As System.Windows.Forms.Label
    Friend WithEvents lblCylindricalInterpolation As System.Windows.Forms.Label
    Friend WithEvents lblWorkType As System.Windows.Forms.Label
    Friend WithEvents tboxCylindricalInterpolation As System.Windows.Forms.TextBox
    Friend WithEvents tboxWorkType As System.Windows.Forms.TextBox
    Friend WithEvents RotaryMachineTolerance As System.Windows.Forms.TextBox
    Friend WithEvents CylindricalInterpolation As System.Windows.Forms.ComboBox
    Friend WithEvents WorkType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTypeOfWork_Image As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_ID As System.Windows.Forms.PictureBox
End Class
