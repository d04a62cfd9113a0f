Partial Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckClearance As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AccuracyBox As System.Windows.Forms.GroupBox
    Friend WithEvents ToleranceBox As System.Windows.Forms.Label
    Friend WithEvents AccuracyButton As System.Windows.Forms.Button
    Friend WithEvents Accuracy_Tolerance As System.Windows.Forms.TextBox
    Friend WithEvents AccuracyBox_size As System.Windows.Forms.Label
    Friend WithEvents boxToolPathBoundary As System.Windows.Forms.GroupBox
    Friend WithEvents btnToolPathBoundary As System.Windows.Forms.Button
    Friend WithEvents boxToolPathBoundary_size As System.Windows.Forms.Label
    Friend WithEvents txtBoundaryFeature As System.Windows.Forms.TextBox
    Friend WithEvents lblBoundaryFeature As System.Windows.Forms.Label
    Friend WithEvents cbxToolPathBoundary As System.Windows.Forms.ComboBox
    Friend WithEvents lblBoundaryContour As System.Windows.Forms.Label
    Friend WithEvents txtProfileOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblProfileOffset As System.Windows.Forms.Label
    Friend WithEvents btnBoundaryFeature As System.Windows.Forms.Button
    Friend WithEvents tboxToolName As System.Windows.Forms.TextBox
    Friend WithEvents tboxUseFeedAndSpeed As System.Windows.Forms.TextBox
    Friend WithEvents tboxToolPathBoundary As System.Windows.Forms.TextBox
    Friend WithEvents tboxOverrideMaxSlotDepth As System.Windows.Forms.TextBox
    Friend WithEvents tboxOverrideSlotFeedrate As System.Windows.Forms.TextBox
    Friend WithEvents tboxSideMillStepOver_Override As System.Windows.Forms.TextBox
    Friend WithEvents tboxOverride_Ramp As System.Windows.Forms.TextBox
    Friend WithEvents tboxIncr_Depth_of_Cut As System.Windows.Forms.TextBox
    Friend WithEvents tboxFinalStepHeight As System.Windows.Forms.TextBox
    Friend WithEvents boxStockAutomation As System.Windows.Forms.GroupBox
    Friend WithEvents tboxStockAutomation As System.Windows.Forms.TextBox
    Friend WithEvents cbxStockAutomation As System.Windows.Forms.ComboBox
    Friend WithEvents btnStockAutomation As System.Windows.Forms.Button
    Friend WithEvents lblStockAutomation As System.Windows.Forms.Label
    Friend WithEvents lbxPreviousOperations As System.Windows.Forms.ListBox
    Friend WithEvents lblAllPreviousOperations As System.Windows.Forms.Label
    Friend WithEvents tboxAllPreviousOperations As System.Windows.Forms.TextBox
    Friend WithEvents cbxAllPreviousOperations As System.Windows.Forms.ComboBox
    Friend WithEvents boxStockAutomation_size As System.Windows.Forms.Label
    Friend WithEvents lblPreviousOperations As System.Windows.Forms.Label

End Class
