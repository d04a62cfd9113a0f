Partial Class frm2dMillPocket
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
    Friend WithEvents Override_Ramp As ComboBox
    Friend WithEvents SideMillStepOver_Override As ComboBox
    Friend WithEvents SideMillOnly As ComboBox
    Friend WithEvents lblMillPocket_19 As Label
    Friend WithEvents lblMillPocket_15 As Label
    Friend WithEvents lblMillPocket_14 As Label
    Friend WithEvents Slot_Depth_of_Cut As TextBox
    Friend WithEvents lblMillPocket_17 As Label
    Friend WithEvents Slot_Feedrate_PM As TextBox
    Friend WithEvents lblMillPocket_18 As Label
    Friend WithEvents Plunge_Type As ComboBox
    Friend WithEvents btnMillPocket_11 As Button
    Friend WithEvents Ramp_Angle As TextBox
    Friend WithEvents lblMillPocket_21 As Label
    Friend WithEvents lblMillPocket_20 As Label
    Friend WithEvents btnMillPocket_12 As Button
    Friend WithEvents Z_StockToLeave As TextBox
    Friend WithEvents XY_StockToLeave As TextBox
    Friend WithEvents lblMillPocket_23 As Label
    Friend WithEvents lblMillPocket_22 As Label
    Friend WithEvents btnMillPocket_13 As Button
    Friend WithEvents lblMillPocket_36 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_35 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_34 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_33 As System.Windows.Forms.Label
    Friend WithEvents tabPocket_Pocket As System.Windows.Forms.TabPage
    Friend WithEvents boxMillPocket_11 As System.Windows.Forms.GroupBox
End Class
