''' <summary>
''' Holds nine chip-control values (speeds, feeds, stepover, tool diameter, flute count, units) as
''' strings, kept in an array that runs parallel to a fixed table of names. A value is found by
''' looking up its name's index. A caller sets one value through the public UpdateParameter, which
''' stores it and then runs the Compute methods to derive its partner values. Those methods read
''' numbers back through GetParameterAsDouble and GetParameterAsInteger and write their results
''' through the private UpdateParameter, so a derived write does not trigger more recomputation.
''' Three master flags, one per speed, feed and stepover pair, are set as a side effect of every
''' store.
''' </summary>
Public Class ChipControlCalculator
    ''' <summary>
    ''' Values stored as text, where each index matches the same index in m_ParameterNames.
    ''' </summary>
    Private m_Parameters() As String
    Private m_ParameterNames() As String
    ''' <summary>
    ''' One flag per pair as ConvertToMasterIndex maps it: 0 for the two speeds, 1 for the two
    ''' feeds, 2 for the two stepovers.
    ''' </summary>
    Private m_Master() As Boolean
    ''' <summary>
    ''' Fixed at construction and passed only to the Utilities_Math speed formulas; it is separate
    ''' from the "ccUnits" text value.
    ''' </summary>
    Private m_Units As EspritConstants.espUnitType

    Public Sub New(ByVal Units As EspritConstants.espUnitType)
        m_Units = Units
        'Initialize to parameter names
        ' resize parameters and initialize the parameter to ""
        ' and Master to true (everthing is the master
        Call InitializeParameterNames()
        ' Names must be set first, because this call sizes the value array from
        ' UBound(m_ParameterNames), and UBound on an unset array throws.
        Call InitializeParameterValues()
        Call InitializeMaster()
    End Sub
    Private Sub InitializeParameterNames()
        ' Positions matter: ConvertToMasterIndex pairs indexes 0–1, 2–3 and 4–5, so reordering
        ' these names changes which master flag each value drives.
        ReDim m_ParameterNames(8)
        m_ParameterNames(0) = "ccCutSpeedRPM"
        m_ParameterNames(1) = "ccCutSpeedSPM"
        m_ParameterNames(2) = "ccXYFeedPM"
        m_ParameterNames(3) = "ccXYFeedPT"
        m_ParameterNames(4) = "ccStepover"
        m_ParameterNames(5) = "ccStepoverPercent"
        m_ParameterNames(6) = "ccToolDiameter"
        m_ParameterNames(7) = "ccNumberOfFlutes"
        m_ParameterNames(8) = "ccUnits"
    End Sub
    Private Sub InitializeMaster()
        ReDim m_Master(2)
        Dim i As Integer
        For i = 0 To UBound(m_Master)
            m_Master(i) = True
        Next
    End Sub
    Public Sub InitializeParameterValues()
        Dim i As Integer
        ' Every value starts as "0", so the numeric getters return 0 rather than -666 before any
        ' value is set, and GetParameterAsUnit reads "0" as inch.
        ReDim m_Parameters(UBound(m_ParameterNames))
        For i = 0 To UBound(m_Parameters)
            m_Parameters(i) = "0"
        Next
    End Sub
    ''' <summary>
    ''' Replaces all nine values at once without touching the master flags or recomputing anything.
    ''' ccUnits is only read: metric is stored as "Metric" and any other unit as "Inches".
    ''' </summary>
    Public Sub InitializeParameterValues(ByVal ccCutSpeedRPM As String, ByVal ccCutSpeedSPM As String, ByVal ccXYFeedPM As String, ByVal ccXYFeedPT As String, ByVal ccStepover As String, ByVal ccStepoverPercent As String, ByVal ccToolDiameter As Double, ByVal ccNumberOfFlutes As Integer, ByRef ccUnits As EspritConstants.espUnitType)
        ReDim m_Parameters(8)
        m_Parameters(ConvertToParameterIndex("ccCutSpeedRPM")) = ccCutSpeedRPM
        m_Parameters(ConvertToParameterIndex("ccCutSpeedSPM")) = ccCutSpeedSPM
        m_Parameters(ConvertToParameterIndex("ccXYFeedPM")) = ccXYFeedPM
        m_Parameters(ConvertToParameterIndex("ccXYFeedPT")) = ccXYFeedPT
        m_Parameters(ConvertToParameterIndex("ccStepover")) = ccStepover
        m_Parameters(ConvertToParameterIndex("ccStepoverPercent")) = ccStepoverPercent
        m_Parameters(ConvertToParameterIndex("ccToolDiameter")) = Convert.ToString(ccToolDiameter)
        m_Parameters(ConvertToParameterIndex("ccNumberOfFlutes")) = Convert.ToString(ccNumberOfFlutes)
        If ccUnits = EspritConstants.espUnitType.espMetric Then
            m_Parameters(ConvertToParameterIndex("ccUnits")) = "Metric"
        Else
            m_Parameters(ConvertToParameterIndex("ccUnits")) = "Inches"
        End If
    End Sub
    ''' <summary>
    ''' Linear search for an exact name match that returns the first matching index, or -666 when no
    ''' name matches.
    ''' </summary>
    Public Function ConvertToParameterIndex(ByVal Value As String) As Integer
        Dim index As Integer = -666
        Dim i As Integer
        For i = 0 To UBound(m_ParameterNames)
            If (Value = m_ParameterNames(i)) Then
                index = i
                Exit For
            End If
        Next
        Return index
    End Function
    ''' <summary>
    ''' Maps a name to its pair slot, for example "ccXYFeedPT" at index 3 gives 1. Names at index 6
    ''' to 8 leave the loop through Exit For, and they and unknown names return -666.
    ''' </summary>
    Public Function ConvertToMasterIndex(ByVal Value As String) As Integer
        Dim index_M As Integer = -666
        Dim i As Integer
        For i = 0 To UBound(m_ParameterNames)
            If (Value = m_ParameterNames(i)) Then
                Select Case i
                    Case 0, 1
                        index_M = 0
                    Case 2, 3
                        index_M = 1
                    Case 4, 5
                        index_M = 2
                    Case Else
                        Exit For
                        'set to -666 (but already the case
                End Select
            End If
        Next
        Return index_M
        'return -666 if the parameter is not well defined
    End Function
    Public Function GetParameter(ByVal WhichParameter As String) As String
        Dim returnValue As String = ""
        ' An unknown name gives an index below zero, so the result stays the empty string.
        Dim i As Integer = ConvertToParameterIndex(WhichParameter)
        If (i >= 0) Then returnValue = m_Parameters(i)
        Return returnValue
    End Function
    Public Function GetParameterAsDouble(ByVal WhichParameter As String) As Double
        ' -666 is the fallback when the stored text is flagged by Utilities_Form.IsNull or is not
        ' numeric. For example "12.5" gives 12.5 and "abc" gives -666.
        Dim returnValue As Double = -666
        Dim s As String = GetParameter(WhichParameter)
        If Not Utilities_Form.IsNull(s) Then
            If IsNumeric(s) Then
                returnValue = Convert.ToDouble(s)
            End If
        End If
        Return returnValue
    End Function
    Public Function GetParameterAsInteger(ByVal WhichParameter As String) As Integer
        Dim returnValue As Integer = -666
        Dim s As String = GetParameter(WhichParameter)
        If Not Utilities_Form.IsNull(s) Then
            If IsNumeric(s) Then
                returnValue = Convert.ToInt32(s)
            End If
        End If
        Return returnValue
    End Function
    Public Function GetParameterAsString(ByVal WhichParameter As String) As String
        Dim returnValue As String
        returnValue = GetParameter(WhichParameter)
        Return returnValue
    End Function
    Public Function GetParameterAsUnit(ByVal WhichParameter As String) As EspritConstants.espUnitType
        Dim returnValue As EspritConstants.espUnitType
        ' Only the exact text "Metric" maps to metric. "Inches", the initial "0" and an empty
        ' string all give inch.
        If GetParameter(WhichParameter) = "Metric" Then
            returnValue = EspritConstants.espUnitType.espMetric
        Else
            returnValue = EspritConstants.espUnitType.espInch
        End If
        Return returnValue
    End Function
    Public Function ConvertUnitToString(ByVal unit As EspritConstants.espUnitType) As String
        If unit = EspritConstants.espUnitType.espMetric Then
            Return "Metric"
        Else
            Return "Inches"
        End If
    End Function

    Public Function SetMasterBoolean(ByVal WhichParameter As String) As Boolean
        ' Gives False for "ccCutSpeedRPM", "ccXYFeedPM" and "ccStepover" and True for every other
        ' name. For example, storing "ccCutSpeedSPM" sets m_Master(0) to True.
        Return Not (WhichParameter = "ccCutSpeedRPM" Or WhichParameter = "ccXYFeedPM" Or WhichParameter = "ccStepover") ' wrong, see the way it is treated afterwards
    End Function
    ''' <summary>
    ''' Names without a pair slot, such as diameter, flutes, units or unknown names, leave every
    ''' flag untouched and return False.
    ''' </summary>
    Public Function UpdateMaster(ByVal WhichParameter As String) As Boolean
        Dim returnValue As Boolean = False
        Dim i As Integer = ConvertToMasterIndex(WhichParameter)
        If (i >= 0) Then
            m_Master(i) = SetMasterBoolean(WhichParameter)
            returnValue = True
        End If
        Return returnValue
    End Function
    ''' <summary>
    ''' Reads all nine values back. Diameter and flutes go through CDbl and CInt, so the default "0"
    ''' gives 0, while text those conversions cannot parse throws.
    ''' </summary>
    Public Sub OutputParameter(ByRef ccCutSpeedRPM As String, ByRef ccCutSpeedSPM As String, ByRef ccXYFeedPM As String, ByRef ccXYFeedPT As String, ByRef ccStepover As String, ByRef ccStepoverPercent As String, ByRef ccToolDiameter As Double, ByRef ccNumberOfFlutes As Integer, ByRef ccUnits As EspritConstants.espUnitType)
        ccCutSpeedRPM = GetParameter("ccCutSpeedRPM")
        ccCutSpeedSPM = GetParameter("ccCutSpeedSPM")
        ccXYFeedPM = GetParameter("ccXYFeedPM")
        ccXYFeedPT = GetParameter("ccXYFeedPT")
        ccStepover = GetParameter("ccStepover")
        ccStepoverPercent = GetParameter("ccStepoverPercent")
        ccToolDiameter = CDbl(GetParameter("ccToolDiameter"))
        ccNumberOfFlutes = CInt(GetParameter("ccNumberOfFlutes"))
        ccUnits = GetParameterAsUnit("ccUnits")
    End Sub
    ''' <summary>
    ''' Raw store used by the Compute methods. Two-argument calls resolve to this overload, so it
    ''' writes the value and its master flag but starts no further recomputation.
    ''' </summary>
    Private Function UpdateParameter(ByVal WhichParameter As String, ByVal Value As String) As Boolean
        Dim returnValue As Boolean = False
        Dim i As Integer = ConvertToParameterIndex(WhichParameter)
        If (i >= 0) Then
            m_Parameters(i) = Value
            Call UpdateMaster(WhichParameter)
            returnValue = True
        End If
        Return returnValue
    End Function
    Public Function UpdateParameter(ByVal WhichParameter As String, ByVal ccCutSpeedRPM As String, ByVal ccCutSpeedSPM As String, ByVal ccXYFeedPM As String, ByVal ccXYFeedPT As String, ByVal ccStepover As String, ByVal ccStepoverPercent As String, ByVal ccToolDiameter As Double, ByVal ccNumberOfFlutes As Integer, ByVal ccUnits As EspritConstants.espUnitType) As Boolean
        ' Stays True unless the name is unknown or a recomputation step reports failure.
        Dim returnValue As Boolean = True
        Dim strValue As String = ""
        'Set m_Parameters values to Values according to the WhichParameter
        'Also update master
        'Recompute all dependent parameters
        Select Case WhichParameter
            Case "ccCutSpeedRPM"
                strValue = ccCutSpeedRPM
            Case "ccCutSpeedSPM"
                strValue = ccCutSpeedSPM
            Case "ccXYFeedPM"
                strValue = ccXYFeedPM
            Case "ccXYFeedPT"
                strValue = ccXYFeedPT
            Case "ccStepover"
                strValue = ccStepover
            Case "ccStepoverPercent"
                strValue = ccStepoverPercent
            Case "ccToolDiameter"
                strValue = CStr(ccToolDiameter)
            Case "ccNumberOfFlutes"
                strValue = CStr(ccNumberOfFlutes)
            Case "ccUnits"
                strValue = ConvertUnitToString(ccUnits)
            ' An unknown name returns False before anything is stored.
            Case Else
                returnValue = False
                Return returnValue
        End Select
        ' Compares text, not numbers. Passing 2 flutes when "2" is stored returns True with no
        ' recomputation, but "2.0" against "2" counts as a change.
        If (strValue = GetParameterAsString(WhichParameter)) Then
            '      If set to same value do not recompute
            Return returnValue
        ElseIf Not UpdateParameter(WhichParameter, strValue) Then  ' need years to understand how the pros do the code
            Return False
        End If
        ' Each edited value keeps what the caller gave, and only its partner values are derived
        ' from it.
        Select Case WhichParameter

            ' A new RPM derives surface speed from RPM and diameter, then feed per minute from
            ' feed per tooth, flutes and the new RPM. A diameter that is not positive stops with
            ' False before the feed is touched.
            Case "ccCutSpeedRPM"
                If Not (ComputeSpeedSPM()) Then
                    Return False
                Else
                    returnValue = ComputeFeedPM()
                End If

            ' RPM must be stored before ComputeFeedPM runs, because the feed reads RPM back from
            ' the stored values.
            Case "ccCutSpeedSPM"
                If Not (ComputeSpeedRPM()) Then
                    Return False
                Else
                    returnValue = ComputeFeedPM()
                End If

            ' Feed per minute stays as set, and feed per tooth follows from it, the flutes and the
            ' RPM.
            Case "ccXYFeedPM"
                returnValue = ComputeFeedPT()

            Case "ccXYFeedPT"
                returnValue = ComputeFeedPM()

            Case "ccStepover"
                returnValue = ComputeStepoverPercent()

            Case "ccStepoverPercent"
                returnValue = ComputeStepover()

            ' The results of these calls are ignored, so this case returns True even when a "Tool
            ' is not well defined" message was shown. RPM is derived first, so the feed uses the
            ' new RPM while surface speed keeps its value.
            Case "ccToolDiameter"
                ComputeSpeedRPM()
                ComputeFeedPM()
                ComputeStepover()

            ' A new flute count keeps feed per tooth and recomputes feed per minute.
            Case "ccNumberOfFlutes"
                returnValue = ComputeFeedPM()

        End Select
        Return returnValue
    End Function

    ' Computes RPM
    Public Function ComputeSpeedRPM() As Boolean
        Dim returnValue As Boolean = True
        Dim diameter As Double = GetParameterAsDouble("ccToolDiameter")
        ' Surface speed is read as a Double before RPM is derived.
        Dim speed As Double = GetParameterAsDouble("ccCutSpeedSPM")
        ' A diameter of zero or less, including -666 from unreadable text, shows a message,
        ' returns False and leaves RPM unchanged.
        If (diameter > 0) Then
            UpdateParameter("ccCutSpeedRPM", Convert.ToString(Utilities_Math.ComputeCutSpeedRPM(diameter, speed, m_Units)))
        Else
            returnValue = False
            MsgBox(" Tool is not well defined ", , " RenroRa")
        End If
        Return returnValue
    End Function
    ' Compute SPM
    Public Function ComputeSpeedSPM() As Boolean
        Dim returnValue As Boolean = True
        Dim diameter As Double = GetParameterAsDouble("ccToolDiameter")
        ' RPM is read as an Integer, so text that fails the numeric checks arrives here as -666.
        Dim speed As Integer = GetParameterAsInteger("ccCutSpeedRPM")
        If (diameter > 0) Then
            UpdateParameter("ccCutSpeedSPM", Convert.ToString(Utilities_Math.ComputeCutSpeedSPM(diameter, speed, m_Units)))
        Else
            returnValue = False
            MsgBox(" Tool is not well defined ", , " RenroRa")
        End If
        Return returnValue
    End Function
    ' Computes FPT
    Public Function ComputeFeedPT() As Boolean
        Dim returnValue As Boolean = True
        ' Unlike the speed and stepover methods, this has no diameter check and always returns
        ' True. The result is formatted with Utilities_Form.FormatDouble before it is stored.
        Dim speed As Integer = GetParameterAsInteger("ccCutSpeedRPM")
        Dim flutes As Integer = GetParameterAsInteger("ccNumberOfFlutes")
        Dim FPM As Double = GetParameterAsDouble("ccXYFeedPM")
        UpdateParameter("ccXYFeedPT", Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(FPM, flutes, speed)))
        Return returnValue
    End Function
    ' Compute FPM
    Public Function ComputeFeedPM() As Boolean
        Dim returnValue As Boolean = True
        Dim speed As Integer = GetParameterAsInteger("ccCutSpeedRPM")
        Dim flutes As Integer = GetParameterAsInteger("ccNumberOfFlutes")
        Dim FPT As Double = GetParameterAsDouble("ccXYFeedPT")
        ' Mirror of ComputeFeedPT: per-tooth feed, flutes and RPM produce the per-minute feed,
        ' stored as formatted text.
        UpdateParameter("ccXYFeedPM", Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePM(FPT, flutes, speed)))
        Return returnValue
    End Function
    ' Computes stepover
    ' IMPORTANT: after this update master parameters are need to be changed by 
    ' settind the correct value: update Cut Depth, Stepover etc...
    Public Function ComputeStepover() As Boolean
        Dim returnValue As Boolean = True
        Dim diameter As Double = GetParameterAsDouble("ccToolDiameter")
        Dim stepoverPercent As Double = GetParameterAsDouble("ccStepoverPercent")
        If (diameter > 0) Then
            ' Example: diameter 10 and 40 percent give 10 * 40 / 100 = 4, stored as formatted
            ' text.
            UpdateParameter("ccStepover", Utilities_Form.FormatDouble(diameter * GetParameterAsDouble("ccStepoverPercent") / 100))
        Else
            returnValue = False
            MsgBox(" Tool is not well defined ", , " RenroRa")
        End If
        Return returnValue
    End Function

    ' IMPORTANT: after this update master parameters are need to be changed by 
    ' settind the correct value: update Cut Depth, Stepover etc...
    Public Function ComputeStepoverPercent() As Boolean
        Dim returnValue As Boolean = True
        Dim diameter As Double = GetParameterAsDouble("ccToolDiameter")
        If (diameter > 0) Then
            ' Example: stepover 2.5 with diameter 10 gives 100 * 2.5 / 10 = 25. The
            ' positive-diameter guard keeps the division from using a zero or negative divisor.
            UpdateParameter("ccStepoverPercent", Utilities_Form.FormatDouble(100 * GetParameterAsDouble("ccStepover") / diameter))
        Else
            returnValue = False
            MsgBox(" Tool is not well defined ", , " RenroRa")
        End If
        Return returnValue
    End Function
    Public Function ChipCalculations(ByRef ChipThickness As String, ByRef MaterialRemovalRate As String) As Boolean
        ' Leaves both ByRef arguments as the caller passed them and returns True.
        Dim returnValue As Boolean = True
        'See if master state of ccStepoverPercent and ccStepover are both true,
        'Then Just make them the same
        'Else convert the one that is not false to the master
        'the other two parameters should be non-master if the compute master options are handled properly
        Return returnValue
    End Function
End Class
