// Stand-in for the CAM host program (part of stubs/EspritHost): reads the part files a user opens or merges
// (DXF: LINE, ARC, CIRCLE, LWPOLYLINE; STL, ASCII or binary) into the document, and writes STL.
// A closed loop of the DXF becomes a feature chain in the XYZ plane (a loop of LINEs with an
// extrusion direction, groups 210/220/230, in a plane across it), its depth the entities'
// thickness (group 39); an STL file becomes a solid with a free-form feature over it.
namespace EspritHost
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Text;

    static class HostFiles
    {
        const double Tolerance = 1e-6;

        /// <summary>
        /// A line or an arc of the file, from Start to End; an arc runs counter-clockwise from
        /// angle A0 to A1 (radians) about Centre, or the reverse way when Reversed.
        /// </summary>
        class Piece
        {
            public double[] Start, End, Centre, Normal;
            public double Radius, A0, A1, Thickness;
            public bool Reversed;

            public Piece Reverse() => new Piece
            {
                Start = End, End = Start, Centre = Centre, Normal = Normal, Radius = Radius, A0 = A0, A1 = A1, Thickness = Thickness, Reversed = !Reversed,
            };

            public Esprit.GraphicObject Element(HostDocument document) => Centre == null
                ? (Esprit.GraphicObject)new HostSegment(document, Start, End)
                : new HostArc(document, Centre, Radius, Reversed ? A1 : A0, Reversed ? A0 : A1, Reversed);
        }

        static bool Same(double[] a, double[] b) => Math.Abs(a[0] - b[0]) < Tolerance && Math.Abs(a[1] - b[1]) < Tolerance && Math.Abs(a[2] - b[2]) < Tolerance;

        static Piece Arc(double[] centre, double radius, double a0, double a1, double thickness)
        {
            while (a1 <= a0) a1 += 2 * Math.PI;
            return new Piece
            {
                Centre = centre, Radius = radius, A0 = a0, A1 = a1, Thickness = thickness,
                Start = new[] { centre[0] + radius * Math.Cos(a0), centre[1] + radius * Math.Sin(a0), centre[2] },
                End = new[] { centre[0] + radius * Math.Cos(a1), centre[1] + radius * Math.Sin(a1), centre[2] },
            };
        }

        /// <summary>
        /// The piece of a polyline from p to q with the given bulge (tan of a quarter of the
        /// included angle, positive counter-clockwise).
        /// </summary>
        static Piece Bulge(double[] p, double[] q, double bulge, double thickness)
        {
            if (Math.Abs(bulge) < 1e-12) return new Piece { Start = p, End = q, Thickness = thickness };
            double dx = q[0] - p[0], dy = q[1] - p[1], d = Math.Sqrt(dx * dx + dy * dy);
            double angle = 4 * Math.Atan(Math.Abs(bulge));
            double h = d / 2 / Math.Tan(angle / 2) * Math.Sign(bulge);
            var centre = new[] { (p[0] + q[0]) / 2 - dy / d * h, (p[1] + q[1]) / 2 + dx / d * h, p[2] };
            double radius = d / 2 / Math.Sin(angle / 2);
            double ap = Math.Atan2(p[1] - centre[1], p[0] - centre[0]), aq = Math.Atan2(q[1] - centre[1], q[0] - centre[0]);
            return bulge > 0 ? Arc(centre, radius, ap, aq, thickness) : Arc(centre, radius, aq, ap, thickness).Reverse();
        }

        /// <summary>
        /// Reads the ENTITIES of a DXF file: polylines are chains as they stand, lines and arcs
        /// are joined end to end into chains. Every element goes into the document; each closed
        /// chain becomes a feature chain.
        /// </summary>
        public static void ReadDxf(string fileName, HostDocument document)
        {
            string[] lines = File.ReadAllLines(fileName);
            var pairs = new List<KeyValuePair<int, string>>();
            for (int i = 0; i + 1 < lines.Length; i += 2)
                pairs.Add(new KeyValuePair<int, string>(int.Parse(lines[i].Trim()), lines[i + 1].Trim()));
            var loose = new List<Piece>();
            var chains = new List<List<Piece>>();
            bool inEntities = false;
            for (int i = 0; i < pairs.Count; i++)
            {
                if (pairs[i].Key == 2 && pairs[i].Value == "ENTITIES") inEntities = true;
                if (!inEntities || pairs[i].Key != 0) continue;
                if (pairs[i].Value == "ENDSEC") break;
                string type = pairs[i].Value;
                var codes = new List<KeyValuePair<int, string>>();
                for (int j = i + 1; j < pairs.Count && pairs[j].Key != 0; j++) codes.Add(pairs[j]);
                double Value(int code, double otherwise = 0)
                {
                    int at = codes.FindIndex(c => c.Key == code);
                    return at < 0 ? otherwise : double.Parse(codes[at].Value, CultureInfo.InvariantCulture);
                }
                double thickness = Math.Abs(Value(39));
                var centre = new[] { Value(10), Value(20), Value(30) };
                switch (type)
                {
                    case "LINE":
                        loose.Add(new Piece { Start = centre, End = new[] { Value(11), Value(21), Value(31) }, Normal = new[] { Value(210), Value(220), Value(230, 1) }, Thickness = thickness });
                        break;
                    case "ARC":
                        loose.Add(Arc(centre, Value(40), Value(50) * Math.PI / 180, Value(51) * Math.PI / 180, thickness));
                        break;
                    case "CIRCLE":
                        chains.Add(new List<Piece> { Arc(centre, Value(40), 0, 2 * Math.PI, thickness) });
                        break;
                    case "LWPOLYLINE":
                        var vertices = new List<double[]>();
                        var bulges = new List<double>();
                        foreach (KeyValuePair<int, string> c in codes.Where(c => c.Key == 10 || c.Key == 20 || c.Key == 42))
                        {
                            double v = double.Parse(c.Value, CultureInfo.InvariantCulture);
                            if (c.Key == 10) { vertices.Add(new[] { v, 0, Value(38) }); bulges.Add(0); }
                            else if (c.Key == 20) vertices[vertices.Count - 1][1] = v;
                            else if (c.Key == 42) bulges[bulges.Count - 1] = v;
                        }
                        bool closed = ((int)Value(70) & 1) == 1;
                        var chain = new List<Piece>();
                        int n = closed ? vertices.Count : vertices.Count - 1;
                        for (int k = 0; k < n; k++)
                            chain.Add(Bulge(vertices[k], vertices[(k + 1) % vertices.Count], bulges[k], thickness));
                        chains.Add(chain);
                        break;
                }
            }
            chains.AddRange(Join(loose));
            foreach (List<Piece> chain in chains)
            {
                List<Esprit.GraphicObject> elements = chain.Select(p => document.Register(p.Element(document))).ToList();
                if (!Same(chain[0].Start, chain[chain.Count - 1].End)) continue;
                Esprit.Plane active = document.ActivePlane;
                if (chain[0].Normal != null && !Same(chain[0].Normal, new double[] { 0, 0, 1 }))
                    document.ActivePlane = Across(document, chain[0].Normal);
                var feature = (HostFeatureChain)document.FeatureChains.Add(null);
                document.ActivePlane = active;
                foreach (Esprit.GraphicObject element in elements) feature.Add(element);
                feature.Depth = chain.Max(p => p.Thickness);
            }
        }

        /// <summary>
        /// A new plane of the document through the origin across the extrusion direction n (its W),
        /// U and V by the DXF's arbitrary axis rule.
        /// </summary>
        static Esprit.Plane Across(HostDocument document, double[] n)
        {
            double l = Math.Sqrt(n[0] * n[0] + n[1] * n[1] + n[2] * n[2]);
            double[] w = n.Select(c => c / l).ToArray(), origin = new double[3];
            double[] u = Normal(origin, Math.Abs(w[0]) < 1.0 / 64 && Math.Abs(w[1]) < 1.0 / 64 ? new double[] { 0, 1, 0 } : new double[] { 0, 0, 1 }, w);
            double[] v = Normal(origin, w, u);
            var plane = (HostPlane)document.Planes.Add("Plane " + (document.Planes.Count + 1));
            plane.Ux = u[0]; plane.Uy = u[1]; plane.Uz = u[2];
            plane.Vx = v[0]; plane.Vy = v[1]; plane.Vz = v[2];
            plane.Wx = w[0]; plane.Wy = w[1]; plane.Wz = w[2];
            return plane;
        }

        /// <summary>
        /// Joins pieces whose ends meet into chains, each running one way (pieces turned as needed).
        /// </summary>
        static IEnumerable<List<Piece>> Join(List<Piece> pieces)
        {
            while (pieces.Count > 0)
            {
                var chain = new List<Piece> { pieces[0] };
                pieces.RemoveAt(0);
                for (bool grown = true; grown && !Same(chain[0].Start, chain[chain.Count - 1].End);)
                {
                    grown = false;
                    for (int i = 0; i < pieces.Count && !grown; i++)
                    {
                        Piece p = pieces[i];
                        double[] end = chain[chain.Count - 1].End, start = chain[0].Start;
                        if (Same(p.Start, end)) chain.Add(p);
                        else if (Same(p.End, end)) chain.Add(p.Reverse());
                        else if (Same(p.End, start)) chain.Insert(0, p);
                        else if (Same(p.Start, start)) chain.Insert(0, p.Reverse());
                        else continue;
                        pieces.RemoveAt(i);
                        grown = true;
                    }
                }
                yield return chain;
            }
        }

        /// <summary>
        /// Reads an STL file, ASCII or binary, as one solid with a free-form feature over it.
        /// </summary>
        public static void ReadStl(string fileName, HostDocument document)
        {
            byte[] bytes = File.ReadAllBytes(fileName);
            var corners = new List<double[]>();
            string head = Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 512));
            if (head.TrimStart().StartsWith("solid") && head.Contains("facet"))
            {
                foreach (string line in File.ReadLines(fileName))
                {
                    string[] words = line.Trim().Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                    if (words.Length == 4 && words[0] == "vertex")
                        corners.Add(words.Skip(1).Select(w => double.Parse(w, CultureInfo.InvariantCulture)).ToArray());
                }
            }
            else
            {
                int count = BitConverter.ToInt32(bytes, 80);
                for (int t = 0; t < count; t++)
                    for (int c = 0; c < 3; c++)
                    {
                        int at = 84 + t * 50 + 12 + c * 12;
                        corners.Add(new double[] { BitConverter.ToSingle(bytes, at), BitConverter.ToSingle(bytes, at + 4), BitConverter.ToSingle(bytes, at + 8) });
                    }
            }
            string name = Path.GetFileNameWithoutExtension(fileName);
            var solid = new HostSolid(document, name, corners);
            document.Register(solid);
            document.Register(new HostFreeFormFeature(document, name, solid));
        }

        /// <summary>
        /// Writes the triangles (three corners each) as an STL file, binary or ASCII.
        /// </summary>
        public static void WriteStl(string fileName, string name, List<double[]> corners, bool binary)
        {
            if (!binary)
            {
                var text = new StringBuilder("solid " + name + "\n");
                for (int t = 0; t + 2 < corners.Count; t += 3)
                {
                    double[] n = Normal(corners[t], corners[t + 1], corners[t + 2]);
                    text.AppendFormat(CultureInfo.InvariantCulture, "facet normal {0} {1} {2}\nouter loop\n", n[0], n[1], n[2]);
                    for (int c = 0; c < 3; c++)
                        text.AppendFormat(CultureInfo.InvariantCulture, "vertex {0} {1} {2}\n", corners[t + c][0], corners[t + c][1], corners[t + c][2]);
                    text.Append("endloop\nendfacet\n");
                }
                File.WriteAllText(fileName, text.Append("endsolid " + name + "\n").ToString());
                return;
            }
            using (var writer = new BinaryWriter(File.Create(fileName)))
            {
                writer.Write(new byte[80]);
                writer.Write(corners.Count / 3);
                for (int t = 0; t + 2 < corners.Count; t += 3)
                {
                    foreach (double v in Normal(corners[t], corners[t + 1], corners[t + 2])) writer.Write((float)v);
                    for (int c = 0; c < 3; c++)
                        foreach (double v in corners[t + c]) writer.Write((float)v);
                    writer.Write((short)0);
                }
            }
        }

        static double[] Normal(double[] a, double[] b, double[] c)
        {
            double ux = b[0] - a[0], uy = b[1] - a[1], uz = b[2] - a[2], vx = c[0] - a[0], vy = c[1] - a[1], vz = c[2] - a[2];
            double nx = uy * vz - uz * vy, ny = uz * vx - ux * vz, nz = ux * vy - uy * vx, l = Math.Sqrt(nx * nx + ny * ny + nz * nz);
            return l == 0 ? new double[3] : new[] { nx / l, ny / l, nz / l };
        }

        /// <summary>
        /// A copy of a solid (of a free-form feature: of its solid) or of a feature chain, on the
        /// document's active layer.
        /// </summary>
        public static Esprit.GraphicObject Copy(HostDocument document, Esprit.GraphicObject item)
        {
            if (View.Is<HostFreeFormFeature>(item)) return Copy(document, ((HostFreeFormFeature)item).Solid);
            if (View.Is<HostSolid>(item))
            {
                var solid = (HostSolid)item;
                return new HostSolid(document, solid.Name, solid.Body.Corners.Select(c => (double[])c.Clone()).ToList());
            }
            if (!View.Is<HostFeatureChain>(item)) throw new NotSupportedException("Copies are made of solids, free-form features and feature chains only");
            var chain = (HostFeatureChain)item;
            var copy = new HostFeatureChain(document, chain.Name, (HostPlane)chain.Plane) { Depth = chain.Depth, DraftAngle = chain.DraftAngle };
            for (int i = 1; i <= chain.Count; i++) copy.Add(chain[i]);
            return copy;
        }
    }
}
