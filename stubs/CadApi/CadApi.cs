// Stand-in for the CAD program's .NET API (AutoCAD, BricsCAD/Teigha, IntelliCAD, GrxCAD).
// The CAD program can't be had here: this is not a rebuild, only the members the built add-ins call,
// so that they load and run under CadHost. One source, compiled once per host family; the family is
// chosen by a define (AUTODESK, TEIGHA, BRICSCAD, INTELLICAD, GRXCAD) and sets the namespaces.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

#if AUTODESK || GRXCAD || TEIGHA
#if AUTODESK
namespace Autodesk.AutoCAD.Runtime
#elif GRXCAD
namespace GrxCAD.Runtime
#else
namespace Teigha.Runtime
#endif
{
    public interface IExtensionApplication
    {
        void Initialize();
        void Terminate();
    }

    [Flags]
    public enum CommandFlags { Modal = 0, Transparent = 1, UsePickSet = 2, Redraw = 4, Session = 0x200000 }

    [AttributeUsage(AttributeTargets.Method, AllowMultiple = true)]
    public class CommandMethodAttribute : Attribute
    {
        public CommandMethodAttribute(string globalName) { GlobalName = globalName; }
        public CommandMethodAttribute(string globalName, CommandFlags flags) : this(globalName) { }
        public CommandMethodAttribute(string groupName, string globalName, CommandFlags flags) : this(globalName) { }
        public CommandMethodAttribute(string groupName, string globalName, string localizedNameId, CommandFlags flags) : this(globalName) { }
        public string GlobalName { get; private set; }
    }

    [AttributeUsage(AttributeTargets.Method, AllowMultiple = true)]
    public class LispFunctionAttribute : Attribute
    {
        public LispFunctionAttribute(string globalName) { GlobalName = globalName; }
        public string GlobalName { get; private set; }
    }

    public enum LispDataType
    {
        None = 5000, Double = 5001, Point2d = 5002, Int16 = 5003, Angle = 5004, Text = 5005, ObjectId = 5006,
        SelectionSet = 5007, Orientation = 5008, Point3d = 5009, Int32 = 5010, Void = 5014, ListBegin = 5016,
        ListEnd = 5017, DottedPair = 5018, Nil = 5019, T_atom = 5021
    }
}

#if AUTODESK
namespace Autodesk.AutoCAD.DatabaseServices
#elif GRXCAD
namespace GrxCAD.DatabaseServices
#else
namespace Teigha.DatabaseServices
#endif
{
    public struct TypedValue
    {
        private readonly short _typeCode;
        private readonly object _value;
        public TypedValue(int typeCode) : this(typeCode, null) { }
        public TypedValue(int typeCode, object value) { _typeCode = (short)typeCode; _value = value; }
        public short TypeCode { get { return _typeCode; } }
        public object Value { get { return _value; } }
        public override string ToString() { return "(" + _typeCode + "," + _value + ")"; }
    }

    public class ResultBuffer : IEnumerable, IDisposable
    {
        private readonly List<TypedValue> _values = new List<TypedValue>();
        public ResultBuffer() { }
        public ResultBuffer(params TypedValue[] values) { _values.AddRange(values); }
        public void Add(TypedValue value) { _values.Add(value); }
        public void Add(object value) { _values.Add((TypedValue)value); }
        public TypedValue[] AsArray() { return _values.ToArray(); }
        public IEnumerator GetEnumerator() { return _values.GetEnumerator(); }
        public void Dispose() { }
    }

    public struct ObjectId
    {
        public static readonly ObjectId Null = new ObjectId();
        public bool IsNull { get { return true; } }
    }
}

#if AUTODESK
namespace Autodesk.AutoCAD.Geometry
#elif GRXCAD
namespace GrxCAD.Geometry
#else
namespace Teigha.Geometry
#endif
{
    public struct Point3d
    {
        public Point3d(double x, double y, double z) { X = x; Y = y; Z = z; }
        public double X { get; private set; }
        public double Y { get; private set; }
        public double Z { get; private set; }
    }
}
#endif

#if !TEIGHA
#if AUTODESK
namespace Autodesk.AutoCAD.EditorInput
#elif GRXCAD
namespace GrxCAD.EditorInput
#elif BRICSCAD
namespace Bricscad.EditorInput
#else
namespace IntelliCAD.EditorInput
#endif
{
    public class Editor
    {
        public void WriteMessage(string message) { Console.Write(message); }
        public void WriteMessage(string format, params object[] args) { Console.Write(format, args); }
    }
}

#if AUTODESK
namespace Autodesk.AutoCAD.ApplicationServices
#elif GRXCAD
namespace GrxCAD.ApplicationServices
#elif BRICSCAD
namespace Bricscad.ApplicationServices
#else
namespace IntelliCAD.ApplicationServices
#endif
{
    public class Document
    {
        private readonly EditorInput.Editor _editor = new EditorInput.Editor();
        public EditorInput.Editor Editor { get { return _editor; } }
    }

    public class DocumentCollection
    {
        private readonly Document _active = new Document();
        public Document MdiActiveDocument { get { return _active; } }
    }

    public class Application
    {
        private static readonly DocumentCollection _documents = new DocumentCollection();
        public static DocumentCollection DocumentManager { get { return _documents; } }

        public static DialogResult ShowModalDialog(Form formToShow) { return formToShow.ShowDialog(); }

        public static object GetSystemVariable(string name) { return SystemVariables.Store[name]; }
        public static void SetSystemVariable(string name, object value) { SystemVariables.Store[name] = value; }
    }
}

#if AUTODESK
namespace Autodesk.AutoCAD.ApplicationServices.Core
#elif GRXCAD
namespace GrxCAD.ApplicationServices.Core
#elif BRICSCAD
namespace Bricscad.ApplicationServices.Core
#else
namespace IntelliCAD.ApplicationServices.Core
#endif
{
    public class Application : ApplicationServices.Application { }
}
#else
namespace Teigha.ApplicationServices.Core
{
    public class Application
    {
        public static object GetSystemVariable(string name) { return SystemVariables.Store[name]; }
        public static void SetSystemVariable(string name, object value) { SystemVariables.Store[name] = value; }
        public static DialogResult ShowModalDialog(Form formToShow) { return formToShow.ShowDialog(); }
    }
}
#endif

// System variables live in one store per process, shared by every host family and CadHost.
internal static class SystemVariables
{
    internal static Hashtable Store
    {
        get
        {
            var store = AppDomain.CurrentDomain.GetData("CAD.SYSVAR") as Hashtable;
            if (store == null)
            {
                store = Hashtable.Synchronized(new Hashtable(StringComparer.OrdinalIgnoreCase));
                AppDomain.CurrentDomain.SetData("CAD.SYSVAR", store);
            }
            return store;
        }
    }
}
