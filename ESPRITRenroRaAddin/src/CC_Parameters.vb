'===========================================
Public Enum CC_Parameter
    ccCutSpeedRPM
    ccCutSpeedSPM
    ccXYFeedPM
    ccXYFeedPT
    ccStepover
    ccStepoverPercent
    ccToolDiameter
    ccNumberOfFlutes
    ccUnits
    ''' <summary>
    ''' LastEntry comes after the real entries, so its value is their count: nine here.
    ''' </summary>
    LastEntry
End Enum

Public Enum CC_Master
    ccCutSpeedRPM
    ccXYFeedPM
    ccStepover
    LastEntry

End Enum
