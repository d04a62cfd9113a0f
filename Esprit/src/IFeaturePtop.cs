/*
 * Declares the COM contract for a feature built from an ordered series of graphic objects,
 * extending the general IFeature contract so one object serves both roles. No member has a managed
 * body: each call goes through the runtime to the COM object behind the interface, and the
 * attributes set each member's dispatch identifier and how its arguments cross that boundary. All
 * members act on state held by that one object: Add and Insert grow its list, Remove drops an
 * entry by index, Reverse and Optimize change it, and Extremity returns a Point chosen by an
 * extremity kind. GetElement and SetElement exchange the same fixed block of fifteen doubles, so a
 * value read out can be edited and written back in the same layout.
 */
using System;
using System.Runtime.InteropServices;

namespace Esprit
{
    /// <summary>
    /// The Guid ties this interface to its COM counterpart, and ComImport makes the runtime treat
    /// it as a contract fulfilled by an external COM object rather than by managed code.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute((short)(0x10C0))]
    [global::System.Runtime.InteropServices.GuidAttribute("00BC6023-A668-4D77-8E3C-B23A878DCF80")]
    [global::System.Runtime.InteropServices.ComImport]
    public interface IFeaturePtop : Esprit.IFeature
    {
        /// <summary>
        /// The caller supplies the array; it is marshaled as a flat block of fifteen doubles, and
        /// the Out attribute marks that the values flow from the COM object back into the caller's
        /// array.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(0x6002000c)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute((short)(0x40))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetElement([global::System.Runtime.InteropServices.OutAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPArray, SizeConst = (int)15, SizeParamIndex = (short)0)] double[] Ele);

        /// <summary>
        /// Sends fifteen doubles to the COM object in the same layout that GetElement fills, so an
        /// array read there can be changed and passed straight back here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(0x6002000d)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute((short)(0x40))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetElement([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPArray, SizeConst = (int)15, SizeParamIndex = (short)0)] double[] Ele);

        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FireProgrammableEvent();

        /// <summary>
        /// The graphic object crosses the boundary as a COM interface pointer and is appended to
        /// the feature's list, unlike Insert, which places it at a given position.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(100)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Add([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Interface)] Esprit.IGraphicObject pIGraphicObject);

        [global::System.Runtime.InteropServices.DispIdAttribute(102)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Reverse();

        /// <summary>
        /// The returned Point comes back as a COM interface, and which extremity it is depends on
        /// the espExtremityType value passed in.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(103)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Point Extremity([global::System.Runtime.InteropServices.InAttribute()] EspritConstants.espExtremityType ExtModif);

        /// <summary>
        /// StartIdx gives the index in the list where the chosen optimization kind begins to apply.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(132)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Optimize([global::System.Runtime.InteropServices.InAttribute()] EspritConstants.espPtopOptimizeType Type, [global::System.Runtime.InteropServices.InAttribute()] int StartIdx);

        [global::System.Runtime.InteropServices.DispIdAttribute(139)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([global::System.Runtime.InteropServices.InAttribute()] int Index);

        /// <summary>
        /// The new object is placed in front of the entry at InsertBeforeIndex, so later entries
        /// move one place further along.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(140)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Insert(int InsertBeforeIndex, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Interface)] Esprit.IGraphicObject pIGraphicObject);
    }
}
