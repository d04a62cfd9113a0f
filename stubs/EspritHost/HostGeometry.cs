// Stand-in for the CAM host program (part of stubs/EspritHost): the geometry objects the add-in creates
// with New (points, vectors, matrices, segments, arcs and complex arcs), holding and computing their
// geometry in managed code. Members the add-in never calls throw.
namespace EspritHost
{
    using System;
    using System.Runtime.InteropServices;
    using EspritGeometry;
    using EspritGeometryBase;

    public static class HostGeometry
    {
        /// <summary>
        /// The class-factory entries: New of each geometry coclass makes the object here.
        /// </summary>
        public static void Register()
        {
            MonoCom.Factory(typeof(ComPointClass), () => new HostComPoint());
            MonoCom.Factory(typeof(ComVectorClass), () => new HostComVector());
            MonoCom.Factory(typeof(ComMatrixClass), () => new HostComMatrix());
            MonoCom.Factory(typeof(ComSegmentClass), () => new HostComSegment());
            MonoCom.Factory(typeof(ComArcClass), () => new HostComArc());
            MonoCom.Factory(typeof(ComComplexArcClass), () => new HostComComplexArc());
        }

        internal static HostComVector Vector(double x, double y, double z) => new HostComVector { X = x, Y = y, Z = z };

        static double[] Cross(IComVector a, IComVector b) => new[] { a.Y * b.Z - a.Z * b.Y, a.Z * b.X - a.X * b.Z, a.X * b.Y - a.Y * b.X };

        /// <summary>
        /// The inverse of the frame with origin P and axes U, V, W (the columns): the rows of the
        /// inverse axes are V×W, W×U and U×V over the determinant, and its origin is -R⁻¹P.
        /// </summary>
        internal static HostComMatrix Inverse(IComPoint p, IComVector u, IComVector v, IComVector w)
        {
            double[][] rows = { Cross(v, w), Cross(w, u), Cross(u, v) };
            double det = u.X * rows[0][0] + u.Y * rows[0][1] + u.Z * rows[0][2];
            var inverse = new HostComMatrix();
            IComVector[] axes = { inverse.U, inverse.V, inverse.W };
            for (int column = 0; column < 3; column++)
                axes[column].SetXyz(rows[0][column] / det, rows[1][column] / det, rows[2][column] / det);
            double[] origin = new double[3];
            for (int row = 0; row < 3; row++)
                origin[row] = -(rows[row][0] * p.X + rows[row][1] * p.Y + rows[row][2] * p.Z) / det;
            inverse.P.SetXyz(origin[0], origin[1], origin[2]);
            return inverse;
        }
    }

    /// <summary>
    /// The modify events every geometry coclass lists; the add-in subscribes to none, so none is raised.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public abstract class HostGeometryElement
    {
#pragma warning disable CS0067
        public event _IOnModifyEvent_OnBeforeModifyEventHandler OnBeforeModify;
        public event _IOnModifyEvent_OnModifyEventHandler OnModify;
#pragma warning restore CS0067
    }

    /// <summary>
    /// Coordinates, shared by the point and the vector.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public abstract class HostXyz : HostGeometryElement
    {
        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }

        public void SetXyz(double X, double Y, double Z)
        {
            this.X = X;
            this.Y = Y;
            this.Z = Z;
        }

        public void GetXyz(out double pX, out double pY, out double pZ)
        {
            pX = X;
            pY = Y;
            pZ = Z;
        }

        public object Clone() => MemberwiseClone();
        public void AssignFrom(ComGeoBase pGeoBase) => throw new NotImplementedException();
        public geoElementType Type => throw new NotImplementedException();
        public bool EventsEnabled { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void GetElement15(double[] Ele) => throw new NotImplementedException();
        public void SetElement15(double[] Ele) => throw new NotImplementedException();
        public void SetElement3(double[] Ele) => throw new NotImplementedException();
        public void GetElement3(double[] Ele) => throw new NotImplementedException();
        public void SetElements(ref Array Doubles) => throw new NotImplementedException();
        public Array GetElements() => throw new NotImplementedException();
    }

    /// <summary>
    /// A point. The host's point coclass lists IComVector among its interfaces and its vector
    /// coclass lists IComPoint (ComPointClass, ComVectorClass), so each answers to the other too.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostComPoint : HostXyz, ComPoint, IComVector
    {
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostComVector : HostXyz, ComVector, IComPoint
    {
    }

    /// <summary>
    /// A frame: origin P and axes U, V, W (the identity at first). Setting a member copies the
    /// coordinates given; getting one returns the matrix's own, which the caller may change.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostComMatrix : HostGeometryElement, ComMatrix
    {
        readonly HostComPoint p = new HostComPoint();
        readonly HostComVector u = HostGeometry.Vector(1, 0, 0), v = HostGeometry.Vector(0, 1, 0), w = HostGeometry.Vector(0, 0, 1);

        public IComPoint P { get => p; set => p.SetXyz(value.X, value.Y, value.Z); }
        public IComVector U { get => u; set => u.SetXyz(value.X, value.Y, value.Z); }
        public IComVector V { get => v; set => v.SetXyz(value.X, value.Y, value.Z); }
        public IComVector W { get => w; set => w.SetXyz(value.X, value.Y, value.Z); }
        public IComMatrix Inverse() => HostGeometry.Inverse(p, u, v, w);
    }

    /// <summary>
    /// A segment. Setting an end point copies its coordinates; getting one returns the segment's
    /// own, so StartPoint.SetXyz moves the segment.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostComSegment : HostGeometryElement, ComSegment
    {
        readonly HostComPoint start = new HostComPoint(), end = new HostComPoint();

        public IComPoint StartPoint { get => start; set => start.SetXyz(value.X, value.Y, value.Z); }
        public IComPoint EndPoint { get => end; set => end.SetXyz(value.X, value.Y, value.Z); }
    }

    /// <summary>
    /// An arc of Radius around CenterPoint in the plane of U and V (X and Y at first), from
    /// StartAngle to EndAngle. Points and vectors are copied in and handed out as the arc's own.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostComArc : HostGeometryElement, ComArc
    {
        readonly HostComPoint center = new HostComPoint();
        readonly HostComVector u = HostGeometry.Vector(1, 0, 0), v = HostGeometry.Vector(0, 1, 0);

        public IComPoint CenterPoint { get => center; set => center.SetXyz(value.X, value.Y, value.Z); }
        public IComVector U { get => u; set => u.SetXyz(value.X, value.Y, value.Z); }
        public IComVector V { get => v; set => v.SetXyz(value.X, value.Y, value.Z); }
        public double Radius { get; set; }
        public double StartAngle { get; set; }
        public double EndAngle { get; set; }
    }

    /// <summary>
    /// A helical or elliptical arc piece: radii MajorRadius along U and MinorRadius along V around
    /// CenterPoint, from StartParameter to EndParameter, rising by DeltaZ.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class HostComComplexArc : ComComplexArc
    {
        readonly HostComPoint center = new HostComPoint();
        readonly HostComVector u = HostGeometry.Vector(1, 0, 0), v = HostGeometry.Vector(0, 1, 0);

        public IComPoint CenterPoint { get => center; set => center.SetXyz(value.X, value.Y, value.Z); }
        public IComVector U { get => u; set => u.SetXyz(value.X, value.Y, value.Z); }
        public IComVector V { get => v; set => v.SetXyz(value.X, value.Y, value.Z); }
        public double StartParameter { get; set; }
        public double EndParameter { get; set; }
        public double MajorRadius { get; set; }
        public double MinorRadius { get; set; }
        public double DeltaZ { get; set; }
    }
}
