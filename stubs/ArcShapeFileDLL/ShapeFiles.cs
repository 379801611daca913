// Stand-in for the ArcShapeFileDLL library (a shapefile library no registry serves): only the members
// 026_ARQSHP calls. The .shp/.shx/.dbf files are read and written by NetTopologySuite.IO.Esri.Shapefile.
// A file opened for reading is read whole; the current record's fields, parts and vertices are the ones
// of the record MoveNext reached. A new file is rewritten with every record at each CreateShape.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using NetTopologySuite.Geometries;
using NetTopologySuite.IO.Esri;
using NetTopologySuite.IO.Esri.Dbf.Fields;

namespace ArcShapeFileDLL
{
    public class ShapeFiles : IDisposable
    {
        public enum eReadMode { rmExtractAutoDetect }
        public enum eNew { neNew }
        public enum eShapeType
        {
            shpNull = 0, shpPoint = 1, shpPolyLine = 3, shpPolygon = 5, shpMultiPoint = 8, shpPointZ = 11, shpPolyLineZ = 13,
            shpPolygonZ = 15, shpMultiPointZ = 18, shpPointM = 21, shpPolyLineM = 23, shpPolygonM = 25, shpMultiPointM = 28
        }
        public enum eFieldType { ftString, ftNumber, ftDate }

        private class Record { public Geometry Geometry; public object[] Values; }

        private readonly List<Record> records = new List<Record>();
        private string path;
        private int current;

        public eReadMode ReadDataOnMove { get; set; }
        public eShapeType ShapeType { get; private set; }
        public int RecordCount { get { return records.Count; } }
        public ShapeFieldCollection ShapeFields { get; } = new ShapeFieldCollection();
        public Parts Parts { get; } = new Parts();
        public Vertices Vertices { get; } = new Vertices();

        public void OpenShape(string file)
        {
            records.Clear();
            ShapeFields.Clear();
            using (var reader = Shapefile.OpenRead(file))
            {
                ShapeType = (eShapeType)(int)reader.ShapeType;
                foreach (var f in reader.Fields) ShapeFields.Add(new ShapeField(f.Name, f));
                while (reader.Read())
                    records.Add(new Record { Geometry = reader.Geometry, Values = reader.Fields.Select(f => f.Value).ToArray() });
            }
            current = 0;
            Load();
        }

        public void OpenShape(string file, eNew mode, eShapeType type)
        {
            path = file;
            ShapeType = type;
            records.Clear();
            ShapeFields.Clear();
            Vertices.Clear();
        }

        public void AppendFieldDefs() { Save(); }

        public void MoveNext()
        {
            current++;
            Load();
        }

        // The vertices added since the last CreateShape become one record with the fields' current values.
        public void CreateShape()
        {
            records.Add(new Record { Geometry = Build(), Values = ShapeFields.Select(f => f.Value).ToArray() });
            Vertices.Clear();
            Save();
        }

        public void Dispose() { records.Clear(); }

        private void Load()
        {
            Vertices.Clear();
            Parts.Clear();
            if (current >= records.Count) return;
            var record = records[current];
            for (int i = 0; i < ShapeFields.Count; i++) ShapeFields[i + 1].Value = record.Values[i];
            var lines = new List<Coordinate[]>();
            for (int g = 0; record.Geometry != null && g < record.Geometry.NumGeometries; g++)
            {
                var part = record.Geometry.GetGeometryN(g);
                if (part is Polygon polygon)
                {
                    lines.Add(polygon.Shell.Coordinates);
                    lines.AddRange(polygon.Holes.Select(h => h.Coordinates));
                }
                else lines.Add(part.Coordinates);
            }
            if (record.Geometry is MultiPoint) lines = new List<Coordinate[]> { record.Geometry.Coordinates };
            foreach (var line in lines)
            {
                var begins = Vertices.Count + 1;
                foreach (var c in line) Vertices.Add(new Vertice(c.X, c.Y, double.IsNaN(c.Z) ? 0 : c.Z, (short)(Parts.Count + 1)));
                Parts.Add(new Part(begins, Vertices.Count));
            }
        }

        private Geometry Build()
        {
            var factory = NetTopologySuite.NtsGeometryServices.Instance.CreateGeometryFactory();
            var coordinates = Vertices.Select(v => new CoordinateZ(v.X_Cord, v.Y_Cord, v.Z_Cord)).ToList<Coordinate>();
            switch (ShapeType)
            {
                case eShapeType.shpPoint: case eShapeType.shpPointZ: case eShapeType.shpPointM:
                    return coordinates.Count == 0 ? null : factory.CreatePoint(coordinates[0]);
                case eShapeType.shpMultiPoint: case eShapeType.shpMultiPointZ: case eShapeType.shpMultiPointM:
                    return factory.CreateMultiPointFromCoords(coordinates.ToArray());
                case eShapeType.shpPolyLine: case eShapeType.shpPolyLineZ: case eShapeType.shpPolyLineM:
                    return factory.CreateLineString(coordinates.ToArray());
                default:
                    if (coordinates.Count > 0 && !coordinates[0].Equals2D(coordinates[coordinates.Count - 1])) coordinates.Add(coordinates[0].Copy());
                    return factory.CreatePolygon(coordinates.ToArray());
            }
        }

        private void Save()
        {
            var fields = ShapeFields.Select(f => f.Definition).ToArray();
            using (var writer = Shapefile.OpenWrite(path, new NetTopologySuite.IO.Esri.Shapefiles.Writers.ShapefileWriterOptions((ShapeType)(int)ShapeType, fields)))
            {
                foreach (var record in records)
                {
                    writer.Geometry = record.Geometry;
                    for (int i = 0; i < fields.Length; i++) writer.Fields[i].Value = record.Values[i];
                    writer.Write();
                }
            }
        }
    }

    public class ShapeField
    {
        internal ShapeField(string name, DbfField definition) { FieldName = name; Definition = definition; }
        internal DbfField Definition { get; }
        public string FieldName { get; }
        public object Value { get; set; }
    }

    // Fields numbered from 1.
    public class ShapeFieldCollection : IEnumerable<ShapeField>
    {
        private readonly List<ShapeField> fields = new List<ShapeField>();
        public ShapeField this[int index] { get { return fields[index - 1]; } }
        public int Count { get { return fields.Count; } }
        internal void Add(ShapeField field) { fields.Add(field); }
        internal void Clear() { fields.Clear(); }

        public ShapeField CreateField(string name, ShapeFiles.eFieldType type, int size = 0, int decimals = 0)
        {
            DbfField definition;
            if (type == ShapeFiles.eFieldType.ftString) definition = new DbfCharacterField(name, size);
            else if (type == ShapeFiles.eFieldType.ftNumber) definition = new DbfNumericDoubleField(name, size, decimals);
            else definition = new DbfDateField(name, 8);
            var field = new ShapeField(name, definition);
            fields.Add(field);
            return field;
        }

        public IEnumerator<ShapeField> GetEnumerator() { return fields.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    // A part's vertices, Begins to Ends inclusive, numbered from 1 as Vertices are.
    public class Part
    {
        internal Part(int begins, int ends) { Begins = begins; Ends = ends; }
        public int Begins { get; }
        public int Ends { get; }
    }

    public class Parts : List<Part>
    {
        public new Part this[int index] { get { return base[index - 1]; } }
    }

    public class Vertice
    {
        internal Vertice(double x, double y, double z, short partNo) { X_Cord = x; Y_Cord = y; Z_Cord = z; PartNo = partNo; }
        public double X_Cord { get; }
        public double Y_Cord { get; }
        public double Z_Cord { get; }
        public short PartNo { get; }
    }

    // Vertices numbered from 1.
    public class Vertices : List<Vertice>
    {
        public new Vertice this[int index] { get { return base[index - 1]; } }

        public Vertice AddVertice(double x, double y, double z = 0)
        {
            var vertice = new Vertice(x, y, z, 1);
            Add(vertice);
            return vertice;
        }
    }
}
