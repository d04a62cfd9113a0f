' Keeps a table of named, typed machining parameter values for one operation type, fills it with
' defaults that depend on the units, and writes the values meant for output to a file with a
' header and a footer. The constructor builds a display-name table indexed by VMU_Parameter, then
' resets every slot to Unknown and runs the initializer for the operation type. The setParameter
' overloads fill a slot's name, type and value together. DoNotOutput decides which slots are
' written, and GetOutputValue formats each one. NumParameters counts with the same test, so the
' count given to the header matches the number of values OutputToFile writes.
Imports EspritConstants
Imports ESPRIT


''' <summary>
''' Each member's value indexes both Parameters and ParametersNames, so LastEntry must stay last:
''' both arrays get exactly LastEntry slots, one per member before it.
''' </summary>
Public Enum VMU_Parameter
    'NOTES
    'In Out_data For ProcessSectionRecord (MillRough, Group 2) in the short XML file: 
    '1) When Toolpath_CCW is 1, milling is in the clockwise direction.
    '2) When Toolpath_CCW is 0, milling is in the counterclockwise direction
    Name
    Bottom_Material_Z
    Chaining_Tolerance
    Cavity_Milling_Only
    Check_Clearance
    Cut_Tolerance
    Depth_First
    Depth_Of_Cut
    Dwell_After_Plunge
    Feedrate
    Final_Step_Height
    High_Feedrate
    Hit_Flats
    Outer_Wall_Taper_Angle
    Plunge_Clearance
    Plunge_Type
    Previous_OperationID
    Previous_Smoothing_Radius
    Previous_Tool_Diameter
    Previous_XY_StockToLeave
    ProcessRegionsSeparately
    Ramp_Angle
    Ramp_Feedrate
    Ramp_Spindle_Speed
    Rapid_Plane_Z
    Reposition_Clearance
    Slot_Depth_of_Cut
    Slot_Feedrate
    Side_mill_Stepover
    Smoothing_Radius
    Spindle_Speed
    Stepover
    StockToLeave
    Through_Depth
    Tool_Corner_Radius
    Tool_Diameter
    Tool_Name
    Tool_Number
    Toolpath_CCW
    Top_Material_Z
    Total_Depth
    UseLoopIds
    UseLoopDepths
    UseLoopCurveIds
    UseContainAvoidMode
    XY_StockToLeave
    Z_StockToLeave
    LastEntry
End Enum
''' <summary>
''' The stored operation type decides which Initialize_ routine InitializeValues runs.
''' </summary>
Public Enum VMU_OperationType
    MillPocket_2X


    RestPocket_2X
    MillRough_3X
End Enum

''' <summary>
''' Type records which field of a ParameterValue holds the value; Unknown marks a slot that no
''' setParameter call has filled, and DoNotOutput leaves such slots out.
''' </summary>
Public Enum ParameterType
    anInteger


    aDouble
    aString
    Unknown
End Enum
''' <summary>
''' All three value fields are present, but only the one matching Type is read when formatting; the
''' setters leave the other two as they were.
''' </summary>
Public Structure ParameterValue
    Dim Name As String
    Dim Type As ParameterType
    Dim iValue As Integer


    Dim dValue As Double
    Dim sValue As String
End Structure

Public Class RenroraParameters
    ''' <summary>
    ''' Set once by the constructor and read by InitializeValues to choose the default set.
    ''' </summary>
    Private OperationType As VMU_OperationType
    ''' <summary>
    ''' One entry per VMU_Parameter member, indexed by its enum value.
    ''' </summary>
    Private Parameters() As ParameterValue
    Private ParametersNames() As String


    Sub New(ByVal Units As EspritConstants.espUnitType, ByVal Type As VMU_OperationType)
        OperationType = Type
        ' Names must exist before values, because every setParameter copies ParametersNames(whh)
        ' into the slot; indexing the array before its ReDim would throw.
        InitializeNames()
        InitializeValues(Units)
    End Sub
    Private Sub InitializeNames()
        ' An upper bound of LastEntry - 1 gives indices 0 through LastEntry - 1, one per real
        ' member; each assignment is keyed by enum value, so the order of the lines below does not
        ' matter.
        ReDim ParametersNames(VMU_Parameter.LastEntry - 1)


        ParametersNames(VMU_Parameter.Bottom_Material_Z) = "Bottom Material Z"
        ParametersNames(VMU_Parameter.Cavity_Milling_Only) = "Cavity Milling Only"
        ParametersNames(VMU_Parameter.Check_Clearance) = "Check Clearance"
        ParametersNames(VMU_Parameter.Chaining_Tolerance) = "Chaining Tolerance"
        ParametersNames(VMU_Parameter.Cut_Tolerance) = "Cut Tolerance"
        ParametersNames(VMU_Parameter.Depth_First) = "Depth First"
        ParametersNames(VMU_Parameter.Depth_Of_Cut) = "Depth of Cut"
        ParametersNames(VMU_Parameter.Dwell_After_Plunge) = "Dwell After Plunge"
        ParametersNames(VMU_Parameter.Feedrate) = "Feedrate"
        ParametersNames(VMU_Parameter.Final_Step_Height) = "Final Step Height"
        ParametersNames(VMU_Parameter.High_Feedrate) = "High Feedrate"
        ParametersNames(VMU_Parameter.Hit_Flats) = "Hit Flats"
        ParametersNames(VMU_Parameter.Name) = "Name"
        ParametersNames(VMU_Parameter.Outer_Wall_Taper_Angle) = "Outer Wall Taper Angle"
        ParametersNames(VMU_Parameter.Plunge_Clearance) = "Plunge Clearance"
        ParametersNames(VMU_Parameter.Plunge_Type) = "Plunge Type"
        ParametersNames(VMU_Parameter.Previous_OperationID) = "Previous Operation ID"
        ParametersNames(VMU_Parameter.Previous_Tool_Diameter) = "Previous Tool Diameter"
        ParametersNames(VMU_Parameter.Previous_XY_StockToLeave) = "Previous XY Stock to Leave"
        ParametersNames(VMU_Parameter.Previous_Smoothing_Radius) = "Previous Smoothing Radius"
        ParametersNames(VMU_Parameter.ProcessRegionsSeparately) = "Process Regions Separately"
        ParametersNames(VMU_Parameter.Ramp_Angle) = "Ramp Angle"
        ParametersNames(VMU_Parameter.Ramp_Feedrate) = "Ramp Feedrate"
        ParametersNames(VMU_Parameter.Ramp_Spindle_Speed) = "Ramp Spindle Speed"
        ParametersNames(VMU_Parameter.Rapid_Plane_Z) = "Rapid Plane Z"
        ParametersNames(VMU_Parameter.Reposition_Clearance) = "Reposition Clearance"
        ParametersNames(VMU_Parameter.Slot_Depth_of_Cut) = "Slot Depth of Cut"
        ParametersNames(VMU_Parameter.Slot_Feedrate) = "Slot Feedrate"
        ParametersNames(VMU_Parameter.Side_mill_Stepover) = "Side-mill Stepover"
        ParametersNames(VMU_Parameter.Smoothing_Radius) = "Smoothing Radius"
        ParametersNames(VMU_Parameter.Spindle_Speed) = "Spindle Speed"
        ParametersNames(VMU_Parameter.Stepover) = "Stepover"
        ParametersNames(VMU_Parameter.StockToLeave) = "Stock to Leave"
        ParametersNames(VMU_Parameter.Through_Depth) = "Through Depth"
        ParametersNames(VMU_Parameter.Tool_Corner_Radius) = "Tool Corner Radius"
        ParametersNames(VMU_Parameter.Tool_Diameter) = "Tool Diameter"
        ParametersNames(VMU_Parameter.Tool_Name) = "Tool Name"
        ParametersNames(VMU_Parameter.Tool_Number) = "Tool Number"
        ParametersNames(VMU_Parameter.Toolpath_CCW) = "Toolpath CCW"
        ParametersNames(VMU_Parameter.Top_Material_Z) = "Top Material Z"
        ParametersNames(VMU_Parameter.Total_Depth) = "Total Depth"
        ParametersNames(VMU_Parameter.UseLoopIds) = "Use Loop Ids"
        ParametersNames(VMU_Parameter.UseLoopCurveIds) = "Use Loop Curve Ids"
        ParametersNames(VMU_Parameter.UseLoopDepths) = "Use Loop Depths"
        ParametersNames(VMU_Parameter.UseContainAvoidMode) = "Use Contain Avoid Mode"
        ParametersNames(VMU_Parameter.XY_StockToLeave) = "XY Stock to Leave"
        ParametersNames(VMU_Parameter.Z_StockToLeave) = "Z Stock to Leave"
    End Sub
    Public Sub InitializeValues(ByVal Units As EspritConstants.espUnitType)
        ' ReDim discards earlier contents, so calling InitializeValues again resets the table to
        ' the defaults for the stored operation type.
        ReDim Parameters(VMU_Parameter.LastEntry - 1)
        For i = 0 To UBound(Parameters)
            Dim Value As New ParameterValue


            ' Slots the chosen initializer never sets keep Type Unknown and a Nothing Name, which
            ' keeps them out of both the output and the count.
            Value.Type = ParameterType.Unknown
            Parameters(i) = Value
        Next
        ' Units only changes the default numbers; the operation type fixed in the constructor
        ' decides which parameters get values at all.
        Select Case OperationType
            Case VMU_OperationType.MillPocket_2X : Initialize_MillPocket_2X(Units)


            Case VMU_OperationType.RestPocket_2X : Initialize_RestPocket_2X(Units)
            Case VMU_OperationType.MillRough_3X : Initialize_MillRough_3X(Units)
        End Select
    End Sub
    ''' <summary>
    ''' Each overload writes name, type and value together, so setting a parameter again through
    ''' another overload switches its Type and formatting then reads the new field.
    ''' </summary>
    Public Sub setParameter(ByVal whh As VMU_Parameter, ByVal iValue As Integer)
        Parameters(whh).Name = ParametersNames(whh)
        Parameters(whh).Type = ParameterType.anInteger
        Parameters(whh).iValue = iValue
    End Sub
    Public Sub setParameter(ByVal whh As VMU_Parameter, ByVal dValue As Double)
        Parameters(whh).Name = ParametersNames(whh)
        Parameters(whh).Type = ParameterType.aDouble
        Parameters(whh).dValue = dValue
    End Sub
    Public Sub setParameter(ByVal whh As VMU_Parameter, ByVal sValue As String)


        Parameters(whh).Name = ParametersNames(whh)
        Parameters(whh).Type = ParameterType.aString
        Parameters(whh).sValue = sValue
    End Sub
    Public Sub setParameter(ByVal whh As VMU_Parameter, ByVal Type As ParameterType, ByVal sValue As String)
        Select Case Type
            Case ParameterType.anInteger : setParameter(whh, Convert.ToInt32(sValue))
            Case ParameterType.aDouble : setParameter(whh, Convert.ToDouble(sValue))
            Case ParameterType.aString : setParameter(whh, sValue)
        End Select
    End Sub
    ''' <summary>
    ''' These ByRef readers return the raw field without checking Type, so reading a parameter
    ''' through the wrong overload gives whatever that field last held, 0 if it was never set.
    ''' </summary>
    Public Sub getParameter(ByVal whh As VMU_Parameter, ByRef Value As Integer)
        Value = Parameters(whh).iValue
    End Sub
    Public Sub getParameter(ByVal whh As VMU_Parameter, ByRef Value As Double)
        Value = Parameters(whh).dValue
    End Sub
    Public Sub getParameter(ByVal whh As VMU_Parameter, ByRef Value As String)
        Value = Parameters(whh).sValue
    End Sub
    Public Function getParameter(ByVal Whh As VMU_Parameter) As String
        getParameter = getParameter(Parameters(Whh))
    End Function
    ''' <summary>
    ''' Format with an empty pattern gives the general form, so 3.0# becomes "3" and 42 becomes
    ''' "42"; a Double zero is written as "0.0" instead of the general "0".
    ''' </summary>
    Public Function getParameter(ByRef Value As ParameterValue) As String
        Select Case Value.Type
            Case ParameterType.anInteger : getParameter = Format(Value.iValue, "")
            Case ParameterType.aDouble : If Value.dValue = 0# Then getParameter = "0.0" Else getParameter = Format(Value.dValue, "")
            Case ParameterType.aString : getParameter = Value.sValue
            ' GetOutputValue never reaches this for Unknown slots, because DoNotOutput excludes
            ' them first.
            Case Else : getParameter = "Unknown"
        End Select
    End Function
    ''' <summary>
    ''' Adds the Double fields of Total Depth and Through Depth; for example 0.5 and 0.25 give
    ''' "0.75". The sum replaces Total Depth in output because Through Depth itself is never
    ''' written.
    ''' </summary>
    Public Function getRealTotalDepth() As String
        Dim TotalDepth As Double
        getParameter(VMU_Parameter.Total_Depth, TotalDepth)
        Dim ThroughDepth As Double
        getParameter(VMU_Parameter.Through_Depth, ThroughDepth)
        getRealTotalDepth = Format(TotalDepth + ThroughDepth, "")
    End Function
    ''' <summary>
    ''' Excludes every slot still of Unknown type and four parameters that are never written even
    ''' when set: Through Depth, Tool Name, Previous Operation ID and Name.
    ''' </summary>
    Public Function DoNotOutput(ByVal whh As VMU_Parameter) As Boolean
        DoNotOutput = Parameters(whh).Type = ParameterType.Unknown _
                    Or whh = VMU_Parameter.Through_Depth _
                    Or whh = VMU_Parameter.Tool_Name _
                    Or whh = VMU_Parameter.Previous_OperationID _
                    Or whh = VMU_Parameter.Name
    End Function
    ''' <summary>
    ''' Returns False and leaves Value untouched for excluded parameters; otherwise it fills Value,
    ''' with Total Depth taken from getRealTotalDepth instead of its own stored value.
    ''' </summary>
    Public Function GetOutputValue(ByVal whh As VMU_Parameter, ByRef Value As String) As Boolean
        GetOutputValue = Not DoNotOutput(whh)


        If GetOutputValue Then
            If whh = VMU_Parameter.Total_Depth Then
                Value = getRealTotalDepth()
            Else
                Value = getParameter(whh)
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the same DoNotOutput test as the loop in OutputToFile. For MillPocket_2X defaults, 40
    ''' slots are set and Name, Previous Operation ID and Through Depth are dropped, giving 37. For
    ''' MillRough_3X defaults, 31 are set and only Name is dropped, giving 30.
    ''' </summary>
    Public Function NumParameters() As Integer
        NumParameters = 0


        For i = 0 To UBound(Parameters)
            If Not DoNotOutput(i) Then NumParameters = NumParameters + 1


        Next
    End Function
    ''' <summary>
    ''' Writes the header with the parameter count, then one entry per output parameter in enum
    ''' order, then the footer, and closes the file. The result is always True; failures in opening
    ''' or writing surface as exceptions instead.
    ''' </summary>
    Public Function OutputToFile(ByRef FileName As String) As Boolean


        Dim Value As String

        Dim OK As Boolean = True


        Value = ""


        ' FreeFile supplies an unused file number shared by FileOpen and FileClose;
        ' OpenMode.Output creates the file or overwrites an existing one.
        Dim fd As Integer = FreeFile()


        FileOpen(fd, FileName, OpenMode.Output)
        Utilities_IO.OutputXML_header(fd, NumParameters)


        For i = 0 To UBound(Parameters)
            If Me.GetOutputValue(i, Value) Then
                ' OK is True only for the first value written and is set False after each write,
                ' so later values get False.
                Utilities_IO.OutputVML_value(OK, fd, Me.Parameters(i).Name, Me.Parameters(i).Type, Value)
                OK = False
            End If
        Next
        Utilities_IO.OutputXML_footer(fd)
        FileClose(fd)


        OutputToFile = True
    End Function
    Public Sub ExamineParameters()


        For i = 0 To UBound(Parameters)
            Dim Parameter As ParameterValue = Parameters(i)


        Next
    End Sub
    ''' <summary>
    ''' The overload is picked by literal type: 0 and 100 are stored as anInteger, and 0.0#, 0.01
    ''' and 0.166667 as aDouble, which fixes the type each value is written with. The first group
    ''' does not depend on the units.
    ''' </summary>
    Public Sub Initialize_MillPocket_2X(ByVal Units As EspritConstants.espUnitType)


        setParameter(VMU_Parameter.Name, "TestName")
        setParameter(VMU_Parameter.Depth_First, 0)


        setParameter(VMU_Parameter.Plunge_Type, 0)
        setParameter(VMU_Parameter.ProcessRegionsSeparately, 1)
        setParameter(VMU_Parameter.Tool_Corner_Radius, 0.0#)
        setParameter(VMU_Parameter.Tool_Diameter, 0.0#)
        setParameter(VMU_Parameter.Tool_Number, -666)
        setParameter(VMU_Parameter.Toolpath_CCW, 1)
        setParameter(VMU_Parameter.UseLoopIds, 1)
        setParameter(VMU_Parameter.UseLoopDepths, 1)
        setParameter(VMU_Parameter.UseLoopCurveIds, 1)
        setParameter(VMU_Parameter.UseContainAvoidMode, 1)
        setParameter(VMU_Parameter.Previous_OperationID, -666)
        setParameter(VMU_Parameter.Previous_Tool_Diameter, 0.0#)
        setParameter(VMU_Parameter.Previous_Smoothing_Radius, 0.0#)
        setParameter(VMU_Parameter.Previous_XY_StockToLeave, 0.0#)


        ' Any unit other than espInch takes the second branch. The two branches differ only in
        ' Chaining Tolerance, Cut Tolerance, Plunge Clearance, Rapid Plane Z, Reposition Clearance
        ' and the XY and Z stock to leave.
        If Units = espUnitType.espInch Then
            setParameter(VMU_Parameter.Chaining_Tolerance, 0.0001)
            setParameter(VMU_Parameter.Cut_Tolerance, 0.005)
            setParameter(VMU_Parameter.Depth_Of_Cut, 0.0#)
            setParameter(VMU_Parameter.Dwell_After_Plunge, 0.0#)
            ' Feedrate, High Feedrate, Ramp Feedrate and Ramp Spindle Speed use integer literals,
            ' so they are written as integers, while Slot Feedrate (45.0#) is written as a Double.
            setParameter(VMU_Parameter.Feedrate, 100)
            setParameter(VMU_Parameter.High_Feedrate, 500)
            setParameter(VMU_Parameter.Outer_Wall_Taper_Angle, 0.0#)
            setParameter(VMU_Parameter.Plunge_Clearance, 0.1)
            setParameter(VMU_Parameter.Ramp_Angle, 3.0#)
            setParameter(VMU_Parameter.Ramp_Feedrate, 50)
            setParameter(VMU_Parameter.Ramp_Spindle_Speed, 500)
            setParameter(VMU_Parameter.Rapid_Plane_Z, 1.0#)
            setParameter(VMU_Parameter.Reposition_Clearance, 0.01)
            setParameter(VMU_Parameter.Slot_Depth_of_Cut, 0.166667)
            setParameter(VMU_Parameter.Slot_Feedrate, 45.0#)
            setParameter(VMU_Parameter.Side_mill_Stepover, 0.0#)
            setParameter(VMU_Parameter.Smoothing_Radius, 45.0#)
            setParameter(VMU_Parameter.Spindle_Speed, 1000)
            setParameter(VMU_Parameter.Stepover, 0.0#)
            ' Through Depth is set so that getRealTotalDepth can read it, although it is itself
            ' excluded from output.
            setParameter(VMU_Parameter.Through_Depth, 0.0#)
            setParameter(VMU_Parameter.Top_Material_Z, 0.0#)
            setParameter(VMU_Parameter.Total_Depth, 0.0#)
            setParameter(VMU_Parameter.XY_StockToLeave, 0.01)
            setParameter(VMU_Parameter.Z_StockToLeave, 0.01)
        Else
            setParameter(VMU_Parameter.Chaining_Tolerance, 0.002)
            setParameter(VMU_Parameter.Cut_Tolerance, 0.1)
            setParameter(VMU_Parameter.Depth_Of_Cut, 0.0#)
            setParameter(VMU_Parameter.Dwell_After_Plunge, 0.0#)
            setParameter(VMU_Parameter.Feedrate, 100)
            setParameter(VMU_Parameter.High_Feedrate, 500)
            setParameter(VMU_Parameter.Outer_Wall_Taper_Angle, 0.0#)
            setParameter(VMU_Parameter.Plunge_Clearance, 2.0#)
            setParameter(VMU_Parameter.Ramp_Angle, 3.0#)
            setParameter(VMU_Parameter.Ramp_Feedrate, 50)
            setParameter(VMU_Parameter.Ramp_Spindle_Speed, 500)
            setParameter(VMU_Parameter.Rapid_Plane_Z, 20.0#)
            setParameter(VMU_Parameter.Reposition_Clearance, 0.2)
            setParameter(VMU_Parameter.Slot_Depth_of_Cut, 0.166667)
            setParameter(VMU_Parameter.Slot_Feedrate, 45.0#)
            setParameter(VMU_Parameter.Side_mill_Stepover, 0.0#)
            setParameter(VMU_Parameter.Smoothing_Radius, 45.0#)
            setParameter(VMU_Parameter.Spindle_Speed, 1000)
            setParameter(VMU_Parameter.Stepover, 0.0#)
            setParameter(VMU_Parameter.Through_Depth, 0.0#)
            setParameter(VMU_Parameter.Top_Material_Z, 0.0#)
            setParameter(VMU_Parameter.Total_Depth, 0.0#)
            setParameter(VMU_Parameter.XY_StockToLeave, 0.2)
            setParameter(VMU_Parameter.Z_StockToLeave, 0.2)
        End If


    End Sub
    ''' <summary>
    ''' Delegates to the 2X pocket defaults, so a rest pocket writes the same parameters and values
    ''' as a 2X pocket.
    ''' </summary>
    Public Sub Initialize_RestPocket_2X(ByVal Units As EspritConstants.espUnitType)
        'FOR NOW, JUST USE THE PARAMETERS FOR A 2X POCKET
        Initialize_MillPocket_2X(Units)
    End Sub
    ''' <summary>
    ''' Sets a different group from the 2X pocket: Cavity Milling Only, Hit Flats, Bottom Material
    ''' Z, Check Clearance, Final Step Height and Stock to Leave are added. Through Depth, Total
    ''' Depth, the loop flags, Process Regions Separately, the Previous_ values, Chaining Tolerance,
    ''' Outer Wall Taper Angle and the XY and Z stock to leave stay Unknown and are not written.
    ''' </summary>
    Public Sub Initialize_MillRough_3X(ByVal Units As EspritConstants.espUnitType)
        setParameter(VMU_Parameter.Name, "TestName")
        setParameter(VMU_Parameter.Cavity_Milling_Only, 0)


        setParameter(VMU_Parameter.Depth_First, 0)
        setParameter(VMU_Parameter.Hit_Flats, 0)


        setParameter(VMU_Parameter.Plunge_Type, 0)
        setParameter(VMU_Parameter.Tool_Corner_Radius, 0.0#)
        setParameter(VMU_Parameter.Tool_Diameter, 0.0#)
        setParameter(VMU_Parameter.Tool_Number, -666)
        setParameter(VMU_Parameter.Toolpath_CCW, 1)
        ' The branches differ only in Check Clearance, Plunge Clearance, Rapid Plane Z, Reposition
        ' Clearance and Stock to Leave; Cut Tolerance is 0.01 in both.
        If Units = espUnitType.espInch Then
            setParameter(VMU_Parameter.Bottom_Material_Z, 0.0#)
            setParameter(VMU_Parameter.Check_Clearance, 0.01)
            setParameter(VMU_Parameter.Cut_Tolerance, 0.01)
            setParameter(VMU_Parameter.Depth_Of_Cut, 0.0#)
            setParameter(VMU_Parameter.Dwell_After_Plunge, 0.0#)
            setParameter(VMU_Parameter.Feedrate, 100)
            ' The literal 100 is an Integer, so Final Step Height is stored and written as
            ' anInteger.
            setParameter(VMU_Parameter.Final_Step_Height, 100)
            setParameter(VMU_Parameter.High_Feedrate, 500)
            setParameter(VMU_Parameter.Plunge_Clearance, 0.1)
            setParameter(VMU_Parameter.Ramp_Angle, 3.0#)
            setParameter(VMU_Parameter.Ramp_Feedrate, 50)
            setParameter(VMU_Parameter.Ramp_Spindle_Speed, 500)
            setParameter(VMU_Parameter.Rapid_Plane_Z, 1.0#)
            setParameter(VMU_Parameter.Reposition_Clearance, 0.01)
            setParameter(VMU_Parameter.Slot_Depth_of_Cut, 0.166667)
            setParameter(VMU_Parameter.Slot_Feedrate, 45.0#)
            setParameter(VMU_Parameter.Side_mill_Stepover, 0.0#)
            setParameter(VMU_Parameter.Smoothing_Radius, 45.0#)
            setParameter(VMU_Parameter.Spindle_Speed, 1000)
            setParameter(VMU_Parameter.Stepover, 0.0#)
            setParameter(VMU_Parameter.StockToLeave, 0.01)
            setParameter(VMU_Parameter.Top_Material_Z, 0.0#)


        Else
            setParameter(VMU_Parameter.Bottom_Material_Z, 0.0#)
            setParameter(VMU_Parameter.Check_Clearance, 0.2)
            setParameter(VMU_Parameter.Cut_Tolerance, 0.01)
            setParameter(VMU_Parameter.Depth_Of_Cut, 0.0#)
            setParameter(VMU_Parameter.Dwell_After_Plunge, 0.0#)
            setParameter(VMU_Parameter.Feedrate, 100)
            setParameter(VMU_Parameter.Final_Step_Height, 100)
            setParameter(VMU_Parameter.High_Feedrate, 500)


            setParameter(VMU_Parameter.Plunge_Clearance, 2.0#)
            setParameter(VMU_Parameter.Ramp_Angle, 3.0#)
            setParameter(VMU_Parameter.Ramp_Feedrate, 50)
            setParameter(VMU_Parameter.Ramp_Spindle_Speed, 500)
            setParameter(VMU_Parameter.Rapid_Plane_Z, 20.0#)
            setParameter(VMU_Parameter.Reposition_Clearance, 0.2)
            setParameter(VMU_Parameter.Slot_Depth_of_Cut, 0.166667)
            setParameter(VMU_Parameter.Slot_Feedrate, 45.0#)
            setParameter(VMU_Parameter.Side_mill_Stepover, 0.0#)
            setParameter(VMU_Parameter.Smoothing_Radius, 45.0#)
            setParameter(VMU_Parameter.Spindle_Speed, 1000)
            setParameter(VMU_Parameter.Stepover, 0.0#)


            setParameter(VMU_Parameter.StockToLeave, 0.2)
            setParameter(VMU_Parameter.Top_Material_Z, 0.0#)
        End If


    End Sub


End Class
