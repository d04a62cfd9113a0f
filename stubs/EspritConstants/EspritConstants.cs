// Stand-in for the host's type library EspritConstants, which can't be had here. It declares only
// the types the interop parts and the add-in use, and only the enum members the add-in names. The
// values are this stand-in's own, chosen so that the names the add-in uses for one thing, and the
// numbers it writes as literals, agree; the GUID is this stand-in's own too.
using System.Runtime.InteropServices;

namespace EspritConstants
{
    [ComImport, Guid("F0B694FF-56A4-4C04-8B57-D01652439752"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IClone
    {
        [DispId(1)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct ENUMPAIR { }

    /// <summary>
    /// Technology types. The add-in writes some as numbers: 277 mill pocket, 284 mill rest (2D and
    /// 3D), 219 3D mill rough, 311 3D lathe rough, 303 lathe rest, 385 the lathe pocket the host
    /// reports, 389 mill wrap pocket. Names it uses for the same kind share its value, and the
    /// 3-axis form's kinds follow CUSTOMSETTING3 (284, 303) or the raw type (219, 311). The 2-axis
    /// form's rest kinds are the mill rest (espMillSideMillInfo, after espMillSideMill) and the
    /// mill-turn rest (espMillFinishInfo, after espMillRoughingInfo), as commands 2 and 8 open it;
    /// a rest takes its chains from a mill or mill-turn pocket, a mill rest, or a mill or mill-turn
    /// wrap (…RenroRa2Dm, each "Open…" name the mill-turn kind of the name before it). The 2-axis
    /// form's pocketing kinds: _Pocket the mill-turn pocket (385) and _Rest the mill-turn rest (303),
    /// whose Work Setup and Polar Interpolation it shows; _Open the mill pocket (277) and _Floor the
    /// mill rest (284). All four rebuild their rest children.
    /// </summary>
    public enum espTechnologyType
    {
        espTechMill3DRough = 219, Tech3XRough = 219, ESPMill = 219, espROUGHRest = 219,
        espTechMillPocket2 = 277, espMillPocket2 = 277, TechMillPocket = 277, espMillPocketingType2Axis_Open = 277,
        espMillSideMill = 277, espPocketOpenRenroRa2Dm = 277,
        espTechMillRestMaterial = 284, espTechMill2DRestMaterial = 284, espMill2DRestMaterial = 284,
        espMillPocketingType2Axis_Floor = 284, ESPRenroRa = 284, espMillSideMillInfo = 284, espIslandRenroRa2Dm = 284,
        espTechLatheRestMaterial = 303, espTechLatheMillRestMaterial = 303, espLatheMillRestMaterial = 303,
        ESPCRenrora = 303, espCNC5Rest = 303, espMillFinishInfo = 303, espMillPocketingType2Axis_Rest = 303,
        espTechLatheMill3DRough = 311, TechLathe3XRough = 311, ESPTurnAndMillRough = 311,
        espTechLatheMillPocket2 = 385, espLatheMillPocket2 = 385, espMillRoughingInfo = 385, espOpenPocketRenroRa2Dm = 385,
        espMillPocketingType2Axis_Pocket = 385,
        espTechMillWrapPocket = 389, espMillWrapPocket = 389, espPOCKET_5X = 389, espWrapPocketRenroRa2Dm = 389,
        espWrapRenroRa2Dm = 389, espMillWrapInfo = 389, espRotaryMill = 389, espCylindricalWrapRenroRa2Dm = 389,
        espTechMillWrapFacePocket = 1001, espMillWrapFacePocket = 1001,
        espTechMillWrapContour = 1002, espMillWrapContour = 1002,
        espTechLatheMillWrapFacePocket = 1003, espLatheMillWrapFacePocket = 1003, espOpenCylindricalWrapRenroRa2Dm = 1003,
        espCircularMill = 1015,
    }

    /// <summary>
    /// Tool-path item types. The items the add-in writes share their values with the names it reads
    /// them back by (start, end, rapid, linear, arc). 71 and 915, which it writes as numbers, are
    /// left unnamed.
    /// </summary>
    public enum espToolPathItemType
    {
        espOpenSTARTPOINT = 1, espToolPathStartPoint = 1, espSTART_POINT = 1,
        espOpenENDPOINT = 2, espToolPathEndPoint = 2, espEND_POINT = 2,
        espRAPIDMOVE = 3, espToolPathRapid = 3, espRAPID_SEG = 3,
        espLINEARMOVE = 4, espToolPathSeg3 = 4, espSEG3 = 4,
        espARCMOVE = 5, espToolPathArc3 = 5, espARC3 = 5,
        espCYCNONCIRCMOVE = 6, espCYCYLINDRICALMOVE, espPROPERTIESBEGIN, espPROPERTIESEND, espFEEDRATEVALUE,
        espFEEDRATEPERTOOTH, espSPINDLESPEED, espCUTSPEEDSPM, espDWELL, espOPERATIONEND, espAuxCode,
        espToolPosition, espCollisionAvoidance, espCYSEG3F, espCYSEG2F, espCYARC2, espPNTDIRF, espPNTDIR,
        espTECHPAGE, espTOOLPAGE, espBEGIN_CYCLE, espEND_CYCLE, espBEGIN_ROUGH, espEND_ROUGH,
        espBEGIN_INSERT, espEND_INSERT, espFEED_SEG,
    }

    /// <summary>
    /// Graphic object types. The add-in writes 4 (segment), 5 (arc), 6 (feature chain, the WEDM
    /// geometry), 11 (feature set) and 1003 (free-form feature) as numbers, and uses espOperation /
    /// espOperationObject and espSolid / espSolidModel for one kind each.
    /// </summary>
    public enum espGraphicObjectType
    {
        Undefined = 0, espPoint = 1, espCircle = 3, espFeatureChain = 6, espOperation = 9, espOperationObject = 9,
        espFeatureSet = 11, espSolid = 12, espSolidModel = 12, espSolidFacet = 13, espGeometryMillTechType = 14,
        espFreeFormFeature = 1003,
    }

    public enum espUnitType { espInch = 0, espMetric = 1, espMM = 1 }

    /// <summary>The 2-axis form's clockwise/counter-clockwise and the 3-axis form's right/left.</summary>
    public enum espSpindleDirection { espClockWise = 0, espRight = 0, espCounterClockWise = 1, espLeft = 1 }

    public enum espOffsetSide { espLeft = 1, espOffsetLeft = 1, espOffsetRight = 2 }

    public enum espAlignPlaneMode { espAlignPlane = 1, espUnalignPlane = 2, espAlignPlaneMove = 3 }

    public enum espClockDirection { espClockCW = 1 }

    public enum espCommands { espCmdCutAll = 1 }

    public enum espFeatureType { espFeatureLateral = 1, espFeatureSurface = 2 }

    public enum espFreeFormElementType { espFreeFormFinishPart = 1, espFreeFormFinishCheck = 2, espFreeFormStock = 3 }

    public enum espLineWeight { espLW_MEDIUM_BOLD = 2, espLW300 = 3, espLineWeight6 = 6, espLineWeightWide = 7 }

    public enum espMaterialRemoval { espMaterialOutside = 1, espMaterialRemovalInside = 2 }

    public enum espMenuItemType { espMenuItemNone = 0, espMenuItemCommand = 1 }

    public enum espPropertyType { espBoolVar = 1, espProperty_Integer = 2 }

    public enum espSimSolidType { esp3DSolidModel = 1, espSimMaterialSolid = 2, espSimSolidBody = 3 }

    public enum espToolBarControl { espToolBarControlButton = 1 }

    public enum espWireFrameElementType { espWireEmpty = 0 }

    public enum espWrapDiameterSide { espWrapOuter = 1, espWrapInner = 2 }

    public enum espArrowType { }
    public enum espBorderConnection { }
    public enum espCollinearAxisMode { }
    public enum espCoolantType { }
    public enum espCurveApproximationType { }
    public enum espCutSettingsType { }
    public enum espDigitizeType { }
    public enum espEditControlType { }
    public enum espExtremityType { }
    public enum espFileOpenRetVal { }
    public enum espFileType { }
    public enum espGraphicObjectReturnType { }
    public enum espGrooveToolCompensation { }
    public enum espGrooveToolControlEdge { }
    public enum espGuiReturnVal { }
    public enum espHolderBoringBarTypes { }
    public enum espHolderClampStyles { }
    public enum espHolderClearanceAngles { }
    public enum espHolderHand { }
    public enum espHolderStyle { }
    public enum espHolderType { }
    public enum espImageFormatType { }
    public enum espInsertCrossSectionTypes { }
    public enum espInsertHand { }
    public enum espInsertShape { }
    public enum espInsertToleranceType { }
    public enum espInsertToolCompensation { }
    public enum espInsertType { }
    public enum espLatheToolOrientation { }
    public enum espLineType { }
    public enum espLookAheadMode { }
    public enum espMachiningMode { }
    public enum espMachiningPriorityMode { }
    public enum espMachiningType { }
    public enum espMill3DOutputZValue { }
    public enum espMillToolOrientation { }
    public enum espMoldCornerCuttingStrategy { }
    public enum espMoldHorizontalCornerPassMovement { }
    public enum espMoldHorizontalCornerStrategy { }
    public enum espMoldMachiningDirection { }
    public enum espMoldParallelPlanesMachiningDirection { }
    public enum espMoldParallelPlanesMachiningStrategy { }
    public enum espMoldPositionOnBoundaryProfile { }
    public enum espMoldPositionOnCheckSurfaces { }
    public enum espMoldPositionOnModelLimit { }
    public enum espMoldRetractOptimization { }
    public enum espMoldRoughingDepthCalculation { }
    public enum espMoldRoughingMachiningStrategy { }
    public enum espMoldSpiralMachiningStrategy { }
    public enum espMoldVerticalCornerStrategy { }
    public enum espMoldZLevelMachiningStrategy { }
    public enum espNCCodeType { }
    public enum espParametricCuttingDirection { }
    public enum espPocketType { }
    public enum espPrintOrientation { }
    public enum espPrintResolution { }
    public enum espPtopOptimizeType { }
    public enum espRefreshType { }
    public enum espReorderEdmStrategy { }
    public enum espRetractOptimizationMode { }
    public enum espSharpCornerMode { }
    public enum espSideReliefAngles { }
    public enum espSimSectionStockType { }
    public enum espSortType { }
    public enum espStartEndContinuity { }
    public enum espStockAutomationState { }
    public enum espTechEditType { }
    public enum espTechItemSourceType { }
    public enum espTechnologyCodeType { }
    public enum espTechnologyPictureType { }
    public enum espThreadDepthVariation { }
    public enum espToolBarPosition { }
    public enum espToolChangeMovementType { }
    public enum espToolMillChamferShape { }
    public enum espToolMillCornerRadiusType { }
    public enum espToolMillFaceShankType { }
    public enum espToolMillInsertType { }
    public enum espToolMillShankType { }
    public enum espToolMillSlotMillType { }
    public enum espToolType { }
    public enum espTurningProfileLocationType { }
    public enum espTurningProfileType { }
    public enum espView { }
    public enum espViewMaskType { }
    public enum espWindowArrangement { }
    public enum espZHardMachining { }
    public enum kbmItemMenuCommand { }
    public enum kbmPageMenuCommand { }
}
