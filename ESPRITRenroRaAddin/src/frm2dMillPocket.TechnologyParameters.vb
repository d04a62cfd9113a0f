' Copies the values entered on the 2D pocket form into an ESPRIT technology object, choosing a
' branch by the object's TechnologyType. Each branch casts Tech to the matching concrete
' technology type and writes the comment, spindle speeds and feedrates. Spindle RPM comes from
' m_VMUParameters, while every other value is parsed from a form control. Lathe variants also
' resolve spindle, head and turret IDs through Utilities_General, and the rest-material and wrap
' variants also derive maximum feedrates. Every branch ends by marking all of the technology's
' parameters hidden. Types not listed in the Select Case are returned unchanged.
Imports System.Math
Imports EspritTechnology
Imports EspritConstants

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Tech must already be created with its TechnologyType set, because that type chooses the
    ''' branch; the object is changed in place through its properties. Any control whose text does
    ''' not parse makes a Convert call throw part-way through, leaving the properties set before it
    ''' already changed.
    ''' </summary>
    Private Sub FillInTechnologyParameters(ByRef Tech As EspritTechnology.Technology)
        ' There is no Case Else, so a technology of any other type passes through with no property
        ' changed and no parameter hidden.
        Select Case CType(Tech, EspritTechnology.ITechnology).TechnologyType

            Case espTechnologyType.espMillPocket2

                CType(Tech, TechMillPocket2).Comment = GeneralComment.Text
                ' The cutter compensation and offset register fields, for roughing and finishing
                ' alike, are set to fixed zeros rather than read from the form.
                CType(Tech, TechMillPocket2).CutterCompNC = 0
                CType(Tech, TechMillPocket2).OffsetRegisterValue = 0
                CType(Tech, TechMillPocket2).OffsetRegisterNC = 0
                CType(Tech, TechMillPocket2).FinishCutterCompNC = 0
                CType(Tech, TechMillPocket2).FinishOffsetRegisterNC = 0
                CType(Tech, TechMillPocket2).FinishOffsetRegisterValue = 0
                ' Unlike the SPM value below, the RPM is not read from a text box; it is taken
                ' from the stored VMU parameter set for spindle speed, so it must be loaded there
                ' before this runs.
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechMillPocket2).SpindleSpeedRPM)
                ' Convert.ToInt32 on a string accepts only whole-number text, so "1200" parses but
                ' "1200.5" or an empty box throws FormatException.
                CType(Tech, TechMillPocket2).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                CType(Tech, TechMillPocket2).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechMillPocket2).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechMillPocket2).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechMillPocket2).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)

                '' Hide all parameters
                Dim CurrentParameter As Parameter
                ' Items are indexed from 1 up to and including Count; when Count is 0 the body
                ' never runs. Every parameter is hidden, including those just filled in above.
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Same steps as the mill pocket branch, plus the spindle, head and turret lookup that
            ' only the lathe-based types make.
            Case espTechnologyType.espLatheMillPocket2

                CType(Tech, TechLatheMillPocket2).Comment = GeneralComment.Text
                CType(Tech, TechLatheMillPocket2).CutterCompNC = 0
                CType(Tech, TechLatheMillPocket2).OffsetRegisterValue = 0
                CType(Tech, TechLatheMillPocket2).OffsetRegisterNC = 0
                CType(Tech, TechLatheMillPocket2).FinishCutterCompNC = 0
                CType(Tech, TechLatheMillPocket2).FinishOffsetRegisterNC = 0
                CType(Tech, TechLatheMillPocket2).FinishOffsetRegisterValue = 0
                ' Looks up IDs from the document, the tool name and the spindle and head text
                ' boxes, and passes the technology's SpindleID, HeadID and TurretID properties to
                ' receive the results. It runs before the speed and feed values are written.
                Utilities_General.GetSpindleHeadTurretID(
                    m_Document, ToolName.Text, tboxSpindleName.Text, tboxHeadID.Text,
                    CType(Tech, TechLatheMillPocket2).SpindleID, CType(Tech, TechLatheMillPocket2).HeadID,
                    CType(Tech, TechLatheMillPocket2).TurretID)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechLatheMillPocket2).SpindleSpeedRPM)
                CType(Tech, TechLatheMillPocket2).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                CType(Tech, TechLatheMillPocket2).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechLatheMillPocket2).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechLatheMillPocket2).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechLatheMillPocket2).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)

                '' Hide all parameters
                Dim CurrentParameter As Parameter
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Repeats the lathe pocket steps and adds the polar interpolation setting taken from a
            ' combo box.
            Case espTechnologyType.espLatheMillWrapFacePocket

                CType(Tech, TechLatheMillWrapFacePocket).Comment = GeneralComment.Text
                CType(Tech, TechLatheMillWrapFacePocket).CutterCompNC = 0
                CType(Tech, TechLatheMillWrapFacePocket).OffsetRegisterValue = 0
                CType(Tech, TechLatheMillWrapFacePocket).OffsetRegisterNC = 0
                CType(Tech, TechLatheMillWrapFacePocket).FinishCutterCompNC = 0
                CType(Tech, TechLatheMillWrapFacePocket).FinishOffsetRegisterNC = 0
                CType(Tech, TechLatheMillWrapFacePocket).FinishOffsetRegisterValue = 0
                Utilities_General.GetSpindleHeadTurretID(
                    m_Document, ToolName.Text, tboxSpindleName.Text, tboxHeadID.Text,
                    CType(Tech, TechLatheMillWrapFacePocket).SpindleID, CType(Tech, TechLatheMillWrapFacePocket).HeadID,
                    CType(Tech, TechLatheMillWrapFacePocket).TurretID)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechLatheMillWrapFacePocket).SpindleSpeedRPM)
                CType(Tech, TechLatheMillWrapFacePocket).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                CType(Tech, TechLatheMillWrapFacePocket).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechLatheMillWrapFacePocket).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechLatheMillWrapFacePocket).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechLatheMillWrapFacePocket).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)
                ' Convert.ToBoolean on an integer gives False only for 0. Index 0 gives False and
                ' index 1 gives True; with nothing selected, SelectedIndex is -1, which also gives
                ' True.
                CType(Tech, TechLatheMillWrapFacePocket).PolarInterpolation = Convert.ToBoolean(PolarInterpolation.SelectedIndex)

                '' Hide all parameters
                Dim CurrentParameter As Parameter
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Sets no cutter compensation or offset register fields. It adds the cut direction,
            ' turns off UseFeedSpeedKB and sets the maximum feedrates.
            Case espTechnologyType.espMill2DRestMaterial

                CType(Tech, TechMill2DRestMaterial).Comment = GeneralComment.Text
                CType(Tech, TechMill2DRestMaterial).TypeOfCut = Toolpath_CCW.Text
                CType(Tech, TechMill2DRestMaterial).UseFeedSpeedKB = False
                CType(Tech, TechMill2DRestMaterial).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechMill2DRestMaterial).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechMill2DRestMaterial).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechMill2DRestMaterial).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechMill2DRestMaterial).SpindleSpeedRPM)
                CType(Tech, TechMill2DRestMaterial).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                ' The maximum is read back from the properties just assigned, so these lines must
                ' stay after the XY and Z feedrate assignments. For example, an XY feed of 400 and
                ' a ramp feed of 150 give a MaximumFeedratePM of 400.
                CType(Tech, TechMill2DRestMaterial).MaximumFeedratePM = Max(CType(Tech, TechMill2DRestMaterial).XYFeedratePM,
                                                                           CType(Tech, TechMill2DRestMaterial).ZFeedratePM)
                ' Per-tooth values follow the same rule: XY 0.05 and Z 0.08 give a
                ' MaximumFeedratePT of 0.08.
                CType(Tech, TechMill2DRestMaterial).MaximumFeedratePT = Max(CType(Tech, TechMill2DRestMaterial).XYFeedratePT,
                                                                           CType(Tech, TechMill2DRestMaterial).ZFeedratePT)
                '' Hide all parameters
                Dim CurrentParameter As Parameter
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Adds working diameter, rotary tolerance, inner or outer side and cylindrical
            ' interpolation to the usual fields. Offset register value and cutter compensation are
            ' zeroed and OffsetToolRadius is turned off.
            Case espTechnologyType.espMillWrapPocket

                CType(Tech, TechMillWrapPocket).Comment = GeneralComment.Text
                CType(Tech, TechMillWrapPocket).WorkingDiameter = Convert.ToDouble(tboxWorkingDiameter.Text)
                CType(Tech, TechMillWrapPocket).Tolerance = Convert.ToDouble(RotaryMachineTolerance.Text)
                CType(Tech, TechMillWrapPocket).TypeOfCut = Toolpath_CCW.Text
                CType(Tech, TechMillWrapPocket).OffsetRegisterValue = 0
                CType(Tech, TechMillWrapPocket).OffsetToolRadius = False
                CType(Tech, TechMillWrapPocket).CutterCompNC = 0
                CType(Tech, TechMillWrapPocket).UseFeedSpeedKB = False
                CType(Tech, TechMillWrapPocket).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechMillWrapPocket).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechMillWrapPocket).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechMillWrapPocket).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechMillWrapPocket).SpindleSpeedRPM)
                CType(Tech, TechMillWrapPocket).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                ' The comparison is exact and case-sensitive, so only the text "ID" selects the
                ' inner side; "id", an empty box or any other text selects the outer side.
                If cboxTypeOfWork.Text = "ID" Then
                    CType(Tech, TechMillWrapPocket).TypeOfWork = espWrapDiameterSide.espWrapInner
                Else
                    CType(Tech, TechMillWrapPocket).TypeOfWork = espWrapDiameterSide.espWrapOuter
                End If
                ' Only the exact text "No" turns cylindrical interpolation off; any other text,
                ' including an empty box, turns it on.
                If CylindricalInterpolation.Text = "No" Then
                    CType(Tech, TechMillWrapPocket).CylindricalInterpolation = False
                Else
                    CType(Tech, TechMillWrapPocket).CylindricalInterpolation = True
                End If
                ' Derived from the feedrates assigned above, so it must come after them.
                CType(Tech, TechMillWrapPocket).MaximumFeedratePM = Max(CType(Tech, TechMillWrapPocket).XYFeedratePM,
                                                                           CType(Tech, TechMillWrapPocket).ZFeedratePM)
                CType(Tech, TechMillWrapPocket).MaximumFeedratePT = Max(CType(Tech, TechMillWrapPocket).XYFeedratePT,
                                                                           CType(Tech, TechMillWrapPocket).ZFeedratePT)

                '' Hide all parameters
                Dim CurrentParameter As Parameter
                ' Hides every parameter of the wrap pocket technology once all values are in
                ' place.
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Sets the same offset, cutter compensation and knowledge-base fields as the wrap
            ' pocket branch, but not the working diameter, tolerance, side or cylindrical
            ' interpolation.
            Case espTechnologyType.espMillWrapFacePocket

                CType(Tech, TechMillWrapFacePocket).Comment = GeneralComment.Text
                CType(Tech, TechMillWrapFacePocket).TypeOfCut = Toolpath_CCW.Text
                CType(Tech, TechMillWrapFacePocket).OffsetRegisterValue = 0
                CType(Tech, TechMillWrapFacePocket).OffsetToolRadius = False
                CType(Tech, TechMillWrapFacePocket).CutterCompNC = 0
                CType(Tech, TechMillWrapFacePocket).UseFeedSpeedKB = False
                CType(Tech, TechMillWrapFacePocket).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechMillWrapFacePocket).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechMillWrapFacePocket).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechMillWrapFacePocket).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechMillWrapFacePocket).SpindleSpeedRPM)
                CType(Tech, TechMillWrapFacePocket).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                ' The maximum per-minute feed is the larger of the XY and Z per-minute feeds read
                ' back from the technology.
                CType(Tech, TechMillWrapFacePocket).MaximumFeedratePM = Max(CType(Tech, TechMillWrapFacePocket).XYFeedratePM,
                                                                           CType(Tech, TechMillWrapFacePocket).ZFeedratePM)
                CType(Tech, TechMillWrapFacePocket).MaximumFeedratePT = Max(CType(Tech, TechMillWrapFacePocket).XYFeedratePT,
                                                                           CType(Tech, TechMillWrapFacePocket).ZFeedratePT)

                '' Hide all parameters
                Dim CurrentParameter As Parameter
                ' Loops from 1 to Count, marking each parameter hidden.
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Like the wrap pocket branch, it sets working diameter, tolerance and cylindrical
            ' interpolation, but sets no offset register value, OffsetToolRadius or inner/outer
            ' side.
            Case espTechnologyType.espMillWrapContour

                CType(Tech, TechMillWrapContour).Comment = GeneralComment.Text
                CType(Tech, TechMillWrapContour).WorkingDiameter = Convert.ToDouble(tboxWorkingDiameter.Text)
                CType(Tech, TechMillWrapContour).Tolerance = Convert.ToDouble(RotaryMachineTolerance.Text)
                CType(Tech, TechMillWrapContour).TypeOfCut = Toolpath_CCW.Text
                CType(Tech, TechMillWrapContour).CutterCompNC = 0
                CType(Tech, TechMillWrapContour).UseFeedSpeedKB = False
                CType(Tech, TechMillWrapContour).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechMillWrapContour).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechMillWrapContour).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechMillWrapContour).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechMillWrapContour).SpindleSpeedRPM)
                CType(Tech, TechMillWrapContour).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                ' Same exact-text test as the wrap pocket branch: only "No" gives False.
                If CylindricalInterpolation.Text = "No" Then
                    CType(Tech, TechMillWrapContour).CylindricalInterpolation = False
                Else
                    CType(Tech, TechMillWrapContour).CylindricalInterpolation = True
                End If
                ' Must follow the feedrate assignments, because it reads those properties back.
                CType(Tech, TechMillWrapContour).MaximumFeedratePM = Max(CType(Tech, TechMillWrapContour).XYFeedratePM,
                                                                           CType(Tech, TechMillWrapContour).ZFeedratePM)
                CType(Tech, TechMillWrapContour).MaximumFeedratePT = Max(CType(Tech, TechMillWrapContour).XYFeedratePT,
                                                                           CType(Tech, TechMillWrapContour).ZFeedratePT)

                '' Hide all parameters
                Dim CurrentParameter As Parameter
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
            ' Lathe counterpart of the 2D rest material branch, with identical steps and no
            ' spindle, head or turret lookup.
            Case espTechnologyType.espLatheMillRestMaterial

                CType(Tech, TechLatheMillRestMaterial).Comment = GeneralComment.Text
                CType(Tech, TechLatheMillRestMaterial).TypeOfCut = Toolpath_CCW.Text
                CType(Tech, TechLatheMillRestMaterial).UseFeedSpeedKB = False
                CType(Tech, TechLatheMillRestMaterial).XYFeedratePM = Convert.ToDouble(Feedrate_PM.Text)
                CType(Tech, TechLatheMillRestMaterial).XYFeedratePT = Convert.ToDouble(Feedrate_PT.Text)
                CType(Tech, TechLatheMillRestMaterial).ZFeedratePM = Convert.ToDouble(Ramp_Feedrate_PM.Text)
                CType(Tech, TechLatheMillRestMaterial).ZFeedratePT = Convert.ToDouble(Ramp_Feedrate_PT.Text)
                m_VMUParameters.getParameter(VMU_Parameter.spindle_speed, CType(Tech, TechLatheMillRestMaterial).SpindleSpeedRPM)
                CType(Tech, TechLatheMillRestMaterial).SpindleSpeedSPM = Convert.ToInt32(Spindle_Speed_SPM.Text)
                ' The larger of the XY and Z feedrates becomes the maximum, so equal inputs such
                ' as 200 and 200 give 200.
                CType(Tech, TechLatheMillRestMaterial).MaximumFeedratePM = Max(CType(Tech, TechLatheMillRestMaterial).XYFeedratePM,
                                                                           CType(Tech, TechLatheMillRestMaterial).ZFeedratePM)
                CType(Tech, TechLatheMillRestMaterial).MaximumFeedratePT = Max(CType(Tech, TechLatheMillRestMaterial).XYFeedratePT,
                                                                           CType(Tech, TechLatheMillRestMaterial).ZFeedratePT)
                '' Hide all parameters
                Dim CurrentParameter As Parameter
                ' Marks each parameter hidden, including the ones just assigned.
                For i As Integer = 1 To CType(Tech, EspritTechnology.ITechnology).Count
                    CurrentParameter = CType(Tech, EspritTechnology.ITechnology).Item(i)
                    CurrentParameter.Hidden = True
                Next
        End Select
    End Sub
#Region " Windows Form Designer generated code "

#End Region

End Class
