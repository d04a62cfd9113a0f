// Stand-in for the host's type library EspritGeometryBase, which can't be had here. It declares only
// the types the interop parts and the add-in use, and on each interface only the members that the
// parts implement explicitly through that interface (C# wants the named interface itself to declare
// them) or that the add-in calls. The GUIDs are this stand-in's own.
using System;
using System.Runtime.InteropServices;

namespace EspritGeometryBase
{
    public enum geoElementType { }

    public enum geoExtremityType { }

    public enum geoSnapType { }

    [ComImport, Guid("046317D9-5EC2-43F2-AA97-ECE89764BF18"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ComGeoBase
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
    }

    [ComImport, Guid("21E5F227-54CA-4BE0-9494-FE7DDC17D8AF"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ComGeoBounded
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] IComPoint ExtremityPoint([In] geoExtremityType Extremity);
        [DispId(11)] [return: MarshalAs(UnmanagedType.Interface)] IComVector ExtremityTangent([In] geoExtremityType Extremity);
        [DispId(12)] void Reverse();
        [DispId(13)] [return: MarshalAs(UnmanagedType.Interface)] IComPoint PointAlong([In] double Length);
        [DispId(14)] [return: MarshalAs(UnmanagedType.Interface)] IComVector TangentAlong([In] double Length);
        [DispId(15)] double Length { get; }
        [DispId(16)] double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);
        [DispId(17)] void Limit([In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt, [In] geoExtremityType Extremity);
        [DispId(18)] void Box([In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);
        [DispId(19)] bool IsPointOn([In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);
        [DispId(20)] [return: MarshalAs(UnmanagedType.Interface)] IComPoint SnapPoint([In] geoSnapType Snap);
        [DispId(21)] [return: MarshalAs(UnmanagedType.Interface)] IComVector SnapTangent([In] geoSnapType Snap);
    }

    [ComImport, Guid("5C106A31-3D82-4141-8698-5F435BFBC22E"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ComGeoBoundUnbound
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] IComPoint ExtremityPoint([In] geoExtremityType Extremity);
        [DispId(11)] [return: MarshalAs(UnmanagedType.Interface)] IComVector ExtremityTangent([In] geoExtremityType Extremity);
        [DispId(12)] void Reverse();
        [DispId(13)] [return: MarshalAs(UnmanagedType.Interface)] IComPoint PointAlong([In] double Length);
        [DispId(14)] [return: MarshalAs(UnmanagedType.Interface)] IComVector TangentAlong([In] double Length);
        [DispId(15)] double Length { get; }
        [DispId(16)] double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);
        [DispId(17)] void Limit([In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt, [In] geoExtremityType Extremity);
        [DispId(18)] void Box([In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);
        [DispId(19)] bool IsPointOn([In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);
        [DispId(20)] [return: MarshalAs(UnmanagedType.Interface)] IComPoint SnapPoint([In] geoSnapType Snap);
        [DispId(21)] [return: MarshalAs(UnmanagedType.Interface)] IComVector SnapTangent([In] geoSnapType Snap);
        [DispId(30)] [return: MarshalAs(UnmanagedType.IDispatch)] object Unbound();
    }

    [ComImport, Guid("C1AA8D6F-7FF7-4BDA-A450-BE7FA6AA1921"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComArc
    {
        [DispId(40)] IComPoint CenterPoint { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(41)] double Radius { get; [param: In] set; }
        [DispId(42)] IComVector U { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(43)] IComVector V { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(44)] double StartAngle { get; [param: In] set; }
        [DispId(45)] double EndAngle { get; [param: In] set; }
    }

    [ComImport, Guid("6B10E648-47DF-4C9A-9BA0-82319297BD76"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComCircle
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(10)] IComPoint CenterPoint { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(11)] double Radius { get; [param: In] set; }
        [DispId(12)] IComVector U { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(13)] IComVector V { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(16)] [return: MarshalAs(UnmanagedType.Interface)] IComVector Normal();
        [DispId(18)] void SetElements([In] ref Array Doubles);
        [DispId(19)] Array GetElements();
    }

    [ComImport, Guid("01E22A2F-2258-4A9B-B66C-2B6703BB09D5"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComCurve { }

    [ComImport, Guid("AE4B05AA-5D80-4D29-B8BE-F83A85AC71AD"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComEllipse
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(10)] IComPoint CenterPoint { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(11)] double MajorRadius { get; [param: In] set; }
        [DispId(12)] IComVector U { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(13)] IComVector V { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(16)] [return: MarshalAs(UnmanagedType.Interface)] IComVector Normal();
        [DispId(18)] double MinorRadius { get; [param: In] set; }
        [DispId(20)] void SetElements([In] ref Array Doubles);
        [DispId(21)] Array GetElements();
    }

    [ComImport, Guid("2D7521E4-F697-429F-BA03-FB0B5EEF3B1D"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComLine { }

    [ComImport, Guid("3A5FE6B7-5CA8-4EC7-BCF7-F26D9F2C588A"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComMatrix
    {
        [DispId(1)] IComPoint P { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(2)] IComVector U { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(3)] IComVector V { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(4)] IComVector W { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(7)] [return: MarshalAs(UnmanagedType.Interface)] IComMatrix Inverse();
    }

    [ComImport, Guid("A140F468-4214-48C5-A303-C1FFC2AA4F47"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComPoint
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(10)] double X { get; [param: In] set; }
        [DispId(11)] double Y { get; [param: In] set; }
        [DispId(12)] double Z { get; [param: In] set; }
        [DispId(13)] void SetXyz([In] double X, [In] double Y, [In] double Z);
        [DispId(14)] void GetXyz(out double pX, out double pY, out double pZ);
        [DispId(15)] void SetElement3([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        [DispId(16)] void GetElement3([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        [DispId(21)] void SetElements([In] ref Array Doubles);
        [DispId(22)] Array GetElements();
    }

    [ComImport, Guid("9A7D0AA1-8146-47E1-854D-767EF7CCC0DF"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComSegment
    {
        [DispId(40)] IComPoint StartPoint { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(41)] IComPoint EndPoint { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }

    [ComImport, Guid("64CACBC6-5FFE-440C-9653-97FC5DC6F929"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComVector
    {
        [DispId(1)] void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        [DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
        [DispId(3)] geoElementType Type { get; }
        [DispId(4)] bool EventsEnabled { get; [param: In] set; }
        [DispId(5)] void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(6)] void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        [DispId(10)] double X { get; [param: In] set; }
        [DispId(11)] double Y { get; [param: In] set; }
        [DispId(12)] double Z { get; [param: In] set; }
        [DispId(13)] void SetXyz([In] double X, [In] double Y, [In] double Z);
        [DispId(14)] void GetXyz(out double pX, out double pY, out double pZ);
        [DispId(15)] void SetElement3([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        [DispId(16)] void GetElement3([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        [DispId(26)] void SetElements([In] ref Array Doubles);
        [DispId(27)] Array GetElements();
    }

    [ComImport, Guid("6D26DC1E-BAC6-4585-8B71-5B943585B7BB"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IManipulation
    {
        [DispId(1)] [return: MarshalAs(UnmanagedType.IDispatch)] object Clone();
    }

    [ComImport, Guid("FA633A2B-481B-48DF-AEDB-2D0517CB81E4"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IRelationship { }

    /// <summary>Source interface of the geometry objects' modify notifications.</summary>
    [ComImport, Guid("AB78C8AE-0DB8-4A6C-B8B4-C3BC9993D2DC"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IOnModifyEvent
    {
        [DispId(1)] void OnBeforeModify();
        [DispId(2)] void OnModify();
    }
}
