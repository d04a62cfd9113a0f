Partial Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    Friend WithEvents Stepover_PCT As System.Windows.Forms.TextBox
    Friend WithEvents Stepover As System.Windows.Forms.TextBox
    Friend WithEvents Toolpath_CCW As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillPocket_13 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_12 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_11 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_10 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_9 As System.Windows.Forms.Button
    Friend WithEvents High_Feedrate_PT As System.Windows.Forms.TextBox
    Friend WithEvents High_Feedrate_PM As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Smoothing_Radius As System.Windows.Forms.TextBox
    Friend WithEvents btnMillPocket_10 As System.Windows.Forms.Button
    Friend WithEvents Override_Ramp As System.Windows.Forms.ComboBox
    Friend WithEvents SideMillStepOver_Override As System.Windows.Forms.ComboBox
    Friend WithEvents SideMillOnly As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillPocket_19 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_15 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_14 As System.Windows.Forms.Label
    Friend WithEvents Slot_Depth_of_Cut As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_17 As System.Windows.Forms.Label
    Friend WithEvents Slot_Feedrate_PM As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_18 As System.Windows.Forms.Label
    Friend WithEvents Plunge_Type As System.Windows.Forms.ComboBox
    Friend WithEvents btnMillPocket_11 As System.Windows.Forms.Button
    Friend WithEvents Ramp_Angle As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_21 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_20 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_12 As System.Windows.Forms.Button
    Friend WithEvents StockToLeave As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_22 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_13 As System.Windows.Forms.Button
    Friend WithEvents lblMillPocket_37 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_34 As System.Windows.Forms.Label
    Friend WithEvents tab_Limits As System.Windows.Forms.TabPage
    Friend WithEvents boxMillPocket_11 As System.Windows.Forms.GroupBox
    Friend WithEvents Top_Z_Limit As System.Windows.Forms.TextBox
    Friend WithEvents lblMillPocket_24 As System.Windows.Forms.Label
    Friend WithEvents btnMillPocket_14 As System.Windows.Forms.Button
    Friend WithEvents tabPocket_Links As System.Windows.Forms.TabPage
End Class
