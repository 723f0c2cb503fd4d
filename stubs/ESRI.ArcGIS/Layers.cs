// Stands in for ArcGIS Engine's geometry, geodatabase and layer objects, which can't be had here.
// A layer file is text: its first line names the fields, the first four XMIN, YMIN, XMAX, YMAX,
// and each further line holds one feature's values. Nothing is rendered.
namespace ESRI.ArcGIS.Geometry
{
    using System.Globalization;

    public interface ISpatialReference
    {
        string Name { get; }
        string Abbreviation { get; }
        string Alias { get; }
    }

    public interface IGeometry
    {
        ISpatialReference SpatialReference { get; set; }
    }

    public interface IPoint
    {
        double X { get; }
        double Y { get; }
    }

    public interface IEnvelope : IGeometry
    {
        IPoint LowerLeft { get; }
        IPoint UpperRight { get; }
        void PutCoords(double xMin, double yMin, double xMax, double yMax);
        void Expand(double dx, double dy, bool asRatio);
    }

    public class EnvelopeClass : IEnvelope
    {
        internal double XMin, YMin, XMax, YMax;

        public ISpatialReference SpatialReference { get; set; }
        public IPoint LowerLeft { get { return new Point(XMin, YMin); } }
        public IPoint UpperRight { get { return new Point(XMax, YMax); } }

        public void PutCoords(double xMin, double yMin, double xMax, double yMax)
        {
            XMin = xMin;
            YMin = yMin;
            XMax = xMax;
            YMax = yMax;
        }

        /// <summary>
        /// Only the ratio form is kept: the size is scaled by dx and dy about the centre.
        /// </summary>
        public void Expand(double dx, double dy, bool asRatio)
        {
            double halfWidth = (XMax - XMin) * dx / 2, halfHeight = (YMax - YMin) * dy / 2;
            double x = (XMin + XMax) / 2, y = (YMin + YMax) / 2;
            PutCoords(x - halfWidth, y - halfHeight, x + halfWidth, y + halfHeight);
        }

        internal EnvelopeClass Copy()
        {
            EnvelopeClass copy = new EnvelopeClass { SpatialReference = SpatialReference };
            copy.PutCoords(XMin, YMin, XMax, YMax);
            return copy;
        }

        internal void Union(EnvelopeClass other)
        {
            PutCoords(System.Math.Min(XMin, other.XMin), System.Math.Min(YMin, other.YMin), System.Math.Max(XMax, other.XMax), System.Math.Max(YMax, other.YMax));
        }

        /// <summary>
        /// Envelopes that only touch intersect.
        /// </summary>
        internal bool Intersects(EnvelopeClass other)
        {
            return XMin <= other.XMax && other.XMin <= XMax && YMin <= other.YMax && other.YMin <= YMax;
        }

        internal static EnvelopeClass Parse(string[] values)
        {
            EnvelopeClass env = new EnvelopeClass();
            env.PutCoords(double.Parse(values[0], CultureInfo.InvariantCulture), double.Parse(values[1], CultureInfo.InvariantCulture),
                double.Parse(values[2], CultureInfo.InvariantCulture), double.Parse(values[3], CultureInfo.InvariantCulture));
            return env;
        }
    }

    internal class Point : IPoint
    {
        public double X { get; private set; }
        public double Y { get; private set; }

        public Point(double x, double y)
        {
            X = x;
            Y = y;
        }
    }

    /// <summary>
    /// The layer files carry no spatial reference, so the map's is an unknown one.
    /// </summary>
    internal class UnknownSpatialReference : ISpatialReference
    {
        public string Name { get { return "Unknown"; } }
        public string Abbreviation { get { return ""; } }
        public string Alias { get { return ""; } }
    }
}

namespace ESRI.ArcGIS.Geodatabase
{
    using ESRI.ArcGIS.Geometry;

    public enum esriSpatialRelEnum
    {
        esriSpatialRelIntersects
    }

    public interface ISpatialFilter
    {
        IGeometry Geometry { get; set; }
        esriSpatialRelEnum SpatialRel { get; set; }
    }

    public class SpatialFilter : ISpatialFilter
    {
        public IGeometry Geometry { get; set; }
        public esriSpatialRelEnum SpatialRel { get; set; }
    }

    public interface IRow
    {
        object Value(int index);
    }

    public interface IFeature : IRow
    {
        IEnvelope Extent { get; }
    }

    public interface ICursor
    {
        IRow NextRow();
    }

    /// <summary>
    /// A filter of Nothing takes every row; otherwise the rows whose envelope intersects the
    /// filter's envelope.
    /// </summary>
    public interface ITable
    {
        int RowCount(ISpatialFilter filter);
        int FindField(string name);
        ICursor Search(ISpatialFilter filter, bool recycling);
    }
}

namespace ESRI.ArcGIS.Carto
{
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;

    public interface ILayer
    {
        string Name { get; }
        bool Visible { get; set; }
    }

    public interface ICompositeLayer
    {
        int Count { get; }
        ILayer Layer(int index);
    }

    public class FeatureLayer : ILayer, ITable
    {
        private string[] fields;
        internal List<Feature> Features = new List<Feature>();

        public string Name { get; private set; }
        public bool Visible { get; set; }

        /// <summary>
        /// Reads a layer file; the layer is named after the file without its extension.
        /// </summary>
        internal FeatureLayer(string path)
        {
            Name = Path.GetFileNameWithoutExtension(path);
            Visible = true;
            string[] lines = File.ReadAllLines(path);
            fields = lines[0].Split(',').Select(field => field.Trim()).ToArray();
            foreach (string line in lines.Skip(1).Where(line => line.Trim() != ""))
                Features.Add(new Feature(line.Split(',').Select(value => value.Trim()).ToArray()));
        }

        public int RowCount(ISpatialFilter filter)
        {
            return Rows(filter).Count();
        }

        public int FindField(string name)
        {
            return System.Array.IndexOf(fields, name);
        }

        /// <summary>
        /// The recycling flag is ignored and each NextRow hands out that feature's own object,
        /// whereas an ArcGIS recycling cursor reuses one row object across calls.
        /// </summary>
        public ICursor Search(ISpatialFilter filter, bool recycling)
        {
            return new Cursor(Rows(filter).GetEnumerator());
        }

        /// <summary>
        /// SpatialRel is never read and the filter geometry is cast to EnvelopeClass, so any other
        /// geometry throws InvalidCastException here, whereas ArcGIS accepts other geometries and
        /// relations.
        /// </summary>
        private IEnumerable<Feature> Rows(ISpatialFilter filter)
        {
            return Features.Where(feature => filter == null || feature.Envelope.Intersects((EnvelopeClass)filter.Geometry));
        }
    }

    public class GroupLayer : ILayer, ICompositeLayer
    {
        internal List<ILayer> Layers = new List<ILayer>();

        public string Name { get; private set; }
        public bool Visible { get; set; }
        public int Count { get { return Layers.Count; } }

        internal GroupLayer(string name)
        {
            Name = name;
            Visible = true;
        }

        public ILayer Layer(int index)
        {
            return Layers[index];
        }
    }

    internal class Feature : IFeature
    {
        private string[] values;
        internal EnvelopeClass Envelope;

        public Feature(string[] values)
        {
            this.values = values;
            Envelope = EnvelopeClass.Parse(values);
        }

        public IEnvelope Extent { get { return Envelope.Copy(); } }

        public object Value(int index)
        {
            return values[index];
        }
    }

    internal class Cursor : ICursor
    {
        private IEnumerator<Feature> rows;

        public Cursor(IEnumerator<Feature> rows)
        {
            this.rows = rows;
        }

        public IRow NextRow()
        {
            return rows.MoveNext() ? rows.Current : null;
        }
    }
}
