Partial Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Friend WithEvents Outer_Wall_Taper_Angle As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_24 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_14 As System.Windows.Forms.Button
    Friend WithEvents tabPocket_Links As System.Windows.Forms.TabPage
    Friend WithEvents boxMillPocket_12 As System.Windows.Forms.GroupBox
    Friend WithEvents boxMillPocket_13 As System.Windows.Forms.GroupBox
    Friend WithEvents Machining_Priority As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillPocket_28 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_16 As System.Windows.Forms.Button
    Friend WithEvents Reposition_Clearance As System.Windows.Forms.TextBox
    Friend WithEvents Plunge_Clearance As System.Windows.Forms.TextBox
    Friend WithEvents Rapid_Plane_Z As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_27 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_26 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_25 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_15 As System.Windows.Forms.Button
    Friend WithEvents btnMillPocket_17 As System.Windows.Forms.Button
    Friend WithEvents Side_mill_Stepover As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_16 As System.Windows.Forms.Label
    Friend WithEvents OverrideMaxSlotDepth As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillPocket_29 As System.Windows.Forms.Label
    Friend WithEvents OverrideSlotFeedrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillPocket_30 As System.Windows.Forms.Label
    Friend WithEvents Dwell_After_Plunge As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_32 As System.Windows.Forms.Label
    Friend WithEvents Ramp_Spindle_Speed_SPM As System.Windows.Forms.TextBox
    Friend WithEvents Ramp_Spindle_Speed_RPM As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_31 As System.Windows.Forms.Label
    Friend WithEvents Through_Depth As System.Windows.Forms.TextBox
    Friend WithEvents Top_Material_Z As System.Windows.Forms.TextBox
    Friend WithEvents Depth_Of_Cut As System.Windows.Forms.TextBox
    Friend WithEvents Total_Depth As System.Windows.Forms.TextBox
    Friend WithEvents btnMillPocket_19 As System.Windows.Forms.Button
    Friend WithEvents btnMillPocket_18 As System.Windows.Forms.Button
    Friend WithEvents Progress_1 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TimerForRenroraCall As System.Windows.Forms.Timer
End Class
