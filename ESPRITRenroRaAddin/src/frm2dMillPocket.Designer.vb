Partial Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabMillPocketing As System.Windows.Forms.TabControl
    Friend WithEvents tabPocket_General As System.Windows.Forms.TabPage
    Friend WithEvents tabPocket_Strategy As System.Windows.Forms.TabPage
    Friend WithEvents btnMillPocket_1 As System.Windows.Forms.Button
    Friend WithEvents OperationName As System.Windows.Forms.TextBox
    Friend WithEvents boxMillPocket_2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolName As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_MillPocket_1 As System.Windows.Forms.Label
    Friend WithEvents boxMillPocket_1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMillPocket_2 As System.Windows.Forms.Button
    Friend WithEvents boxMillPocket_3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMillPocket_3 As System.Windows.Forms.Button
    Friend WithEvents lblMillPocket_4 As System.Windows.Forms.Label
    Friend WithEvents lblMIllPocket_3 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_2 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_8 As System.Windows.Forms.Label
    Friend WithEvents lblMIllPocket_7 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_6 As System.Windows.Forms.Label
    Friend WithEvents lblMillPocket_5 As System.Windows.Forms.Label
    Friend WithEvents UseFeedAndSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents Ramp_Feedrate_PM As System.Windows.Forms.TextBox
    Friend WithEvents Feedrate_PM As System.Windows.Forms.TextBox
    Friend WithEvents Spindle_Speed_RPM As System.Windows.Forms.TextBox
    Friend WithEvents Ramp_Feedrate_PT As System.Windows.Forms.TextBox
    Friend WithEvents Feedrate_PT As System.Windows.Forms.TextBox
    Friend WithEvents Spindle_Speed_SPM As System.Windows.Forms.TextBox
    Friend WithEvents boxMillPocket_4 As System.Windows.Forms.GroupBox
    Friend WithEvents GeneralComment As System.Windows.Forms.TextBox
    Friend WithEvents btnMillPocket_4 As System.Windows.Forms.Button
    Friend WithEvents boxMillPocket_5 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnMillPocket_8 As System.Windows.Forms.Button
    Friend WithEvents boxMillPocket_7 As System.Windows.Forms.GroupBox
    Friend WithEvents boxMillPocket_6 As System.Windows.Forms.GroupBox
    Friend WithEvents boxMillPocket_10 As System.Windows.Forms.GroupBox
    Friend WithEvents boxMillPocket_9 As System.Windows.Forms.GroupBox
    Friend WithEvents boxMillPocket_8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
