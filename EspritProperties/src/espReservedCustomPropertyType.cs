/*
 * Defines the reserved property identifiers taken by the By-Enumeration members of
 * ICustomProperties. No member has an explicit value, so the members number from 0 in declared
 * order: espUnknownCustomProperty is 0 and kbmPartName is 45. These integers cross the COM
 * boundary, so inserting, removing or reordering a member shifts every later value out of
 * agreement with the COM side.
 */
namespace EspritProperties
{
	public enum espReservedCustomPropertyType
	{
		/// <summary>
		/// Value 0, which is also default(espReservedCustomPropertyType), so an uninitialized field
		/// reads as this member.
		/// </summary>
		espUnknownCustomProperty,
		espFeatureMaterialRemovalProperty,
		espFeatureCuttingSideProperty,
		espFeatureDepthProperty,
		espFeatureItemSrpProperty,
		espFeatureFeature2TypeProperty,
		espFeatureWorkPlaneIndexProperty,
		espFeatureAutoNameProperty,
		espFeatureToleranceProperty,
		espFeatureShowArrowProperty,
		espFeatureSuppressedProperty,
		espFeatureInconsistantProperty,
		espFeatureDraftAngleProperty,
		espFeatureThroughProperty,
		espFeatureOrientationProperty,
		espFeatureDiameterProperty,
		espFeatureChamferAngleProperty,
		espFeatureChamferDiameterProperty,
		espFeatureHeadAngleProperty,
		espFeatureIsChildProperty,
		espFeatureCustomColored,
		espDraftConicFeatureLandOffsetProperty,
		espDraftConicFeatureConstantLandProperty,
		espDraftConicFeatureHeightProperty,
		espDraftConicFeatureTaperAngleProperty,
		espDraftConicFeatureConstantTaperProperty,
		espDraftConicFeatureCornerRadiusMode,
		espDraftConicFeatureConstantCornerRadiusMode,
		espDraftConicFeatureSharpCornerMode,
		espDraftConicFeatureConstantSharpCornerMode,
		espDraftConicFeatureItemSharpCornerProperty,
		espDraftConicFeatureItemRadiusStyle,
		espDraftConicFeatureItemProgramRadius,
		espDraftConicFeatureItemTaperAngleStart,
		espDraftConicFeatureItemTaperAngleEnd,
		espDraftConicFeatureItemLandOffsetStartProperty,
		espDraftConicFeatureItemLandOffsetEndProperty,
		espFeatureItemStopInsert,
		espFeatureItemSharpCornerType,
		espFeatureItemReliefCornerType,
		espFeatureItemFilletCornerType,
		espFeatureItemFilletCornerRadius,
		espRuledFeatureLandOffsetProperty,
		espRuledFeatureHeightProperty,
		espFeatureItemOpenEdgeProperty,
		/// <summary>
		/// The kbm members continue the same count: kbmPartName is 45 and kbmToolListVisibile is
		/// 61.
		/// </summary>
		kbmPartName,
		kbmPartId,
		kbmTechDefaultName,
		kbmTechDefaultId,
		kbmStandardName,
		kbmStandardId,
		kbmPartMaterialClassName,
		kbmPartMaterialClassId,
		kbmPartMaterialConditionName,
		kbmPartMaterialConditionId,
		kbmToolId,
		kbmProcessId,
		kbmProcessStepId,
		kbmCustomProperties,
		kbmFeatureType,
		kbmKey,
		kbmToolListVisibile,
		espFreeFormFeatureElementType,
		espFeatureUpBlendTypeProperty,
		espFeatureUpChamferAngleProperty,
		espFeatureUpChamferDepthProperty,
		espFeatureUpFilletRadiusProperty,
		espFeatureDownBlendTypeProperty,
		espFeatureDownChamferAngleProperty,
		espFeatureDownChamferDepthProperty,
		espFeatureDownFilletRadiusProperty,
		/// <summary>
		/// cadFeature is 71, a value that comes only from its position.
		/// </summary>
		cadFeature,
		espFreeFormFeatureElementNormalReversed,
		espCadFeatureReferenceFaceProperty,
		espCadFeatureNormalVectorProperty,
		/// <summary>
		/// The last member, with value 75. A member appended after it would take 76 without
		/// shifting any existing value.
		/// </summary>
		espReservedCustomProperty_User_4
	}
}
