// Stand-in for the CAD program's host side (the program a user starts). Not a rebuild of the CAD program:
// it loads the plug-in assemblies named on its command line (as NETLOAD does), calls Initialize on each
// IExtensionApplication, then reads the command line from standard input, one entry per line:
//   NAME                      runs the CommandMethod of that name
//   (NAME arg ...)            calls the LispFunction of that name and prints what it returns as a LISP list
//   (setvar "NAME" value)     sets a system variable; (getvar "NAME") prints it
//   QUIT or end of input      ends it
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;

namespace CadHost
{
    public static class Program
    {
        private static readonly Dictionary<string, MethodInfo> Commands = new Dictionary<string, MethodInfo>(StringComparer.OrdinalIgnoreCase);
        private static readonly Dictionary<string, MethodInfo> LispFunctions = new Dictionary<string, MethodInfo>(StringComparer.OrdinalIgnoreCase);
        /// <summary>
        /// One object per type, made on first use and then shared by Initialize and by every
        /// instance command or LISP function of that type for the whole run; AutoCAD instead makes
        /// a separate instance of a command class for each open document.
        /// </summary>
        private static readonly Dictionary<Type, object> Instances = new Dictionary<Type, object>();

        [STAThread]
        public static int Main(string[] args)
        {
            foreach (var path in args) Load(Path.GetFullPath(path));
            string line;
            while ((line = Console.ReadLine()) != null)
            {
                line = line.Trim();
                if (line.Length == 0) continue;
                if (line.Equals("QUIT", StringComparison.OrdinalIgnoreCase)) break;
                try
                {
                    if (line.StartsWith("(")) Console.WriteLine(Evaluate(Parse(line)));
                    else RunCommand(line);
                }
                catch (Exception e)
                {
                    var inner = e is TargetInvocationException && e.InnerException != null ? e.InnerException : e;
                    Console.WriteLine("; error: " + inner.GetType().Name + ": " + inner.Message);
                }
            }
            // Terminate is never called on the loaded applications before the host exits, unlike
            // AutoCAD, which calls it when it shuts down.
            return 0;
        }

        // NETLOAD: find the commands and LISP functions by their attributes, and start each IExtensionApplication.
        public static void Load(string path)
        {
            var assembly = Assembly.LoadFrom(path);
            Type[] types;
            try { types = assembly.GetTypes(); }
            catch (ReflectionTypeLoadException e) { types = e.Types.Where(t => t != null).ToArray(); }
            // Every loaded type is searched, even when the assembly marks classes with
            // CommandClass or names one with ExtensionApplication; AutoCAD limits its search to
            // those marked types when such attributes are present.
            foreach (var type in types)
            {
                if (type.IsClass && !type.IsAbstract && type.GetInterfaces().Any(i => i.Name == "IExtensionApplication"))
                {
                    var app = Instance(type);
                    var init = type.GetInterfaces().First(i => i.Name == "IExtensionApplication").GetMethod("Initialize");
                    init.Invoke(app, null);
                }
                foreach (var method in type.GetMethods(BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static))
                {
                    foreach (var attribute in method.GetCustomAttributes(false))
                    {
                        var name = attribute.GetType().GetProperty("GlobalName")?.GetValue(attribute) as string;
                        if (name == null) continue;
                        if (attribute.GetType().Name == "CommandMethodAttribute") Commands[name] = method;
                        else if (attribute.GetType().Name == "LispFunctionAttribute") LispFunctions[name] = method;
                    }
                }
            }
        }

        private static object Instance(Type type)
        {
            object instance;
            if (!Instances.TryGetValue(type, out instance))
            {
                instance = Activator.CreateInstance(type, true);
                Instances[type] = instance;
            }
            return instance;
        }

        public static void RunCommand(string name)
        {
            MethodInfo method;
            if (!Commands.TryGetValue(name, out method))
            {
                Console.WriteLine("Unknown command \"" + name.ToUpperInvariant() + "\".");
                return;
            }
            method.Invoke(method.IsStatic ? null : Instance(method.DeclaringType), null);
        }

        private static Hashtable Variables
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

        public static string Evaluate(List<object> call)
        {
            var name = call[0].ToString();
            if (name.Equals("setvar", StringComparison.OrdinalIgnoreCase))
            {
                // Any name is accepted and stored, with no check that the variable exists or that
                // the value suits it; AutoCAD rejects a setvar of an unknown system variable.
                Variables[call[1].ToString()] = call[2];
                return Format(call[2]);
            }
            if (name.Equals("getvar", StringComparison.OrdinalIgnoreCase)) return Format(Variables[call[1].ToString()]);
            MethodInfo method;
            if (!LispFunctions.TryGetValue(name, out method)) return "; error: no function definition: " + name.ToUpperInvariant();
            var api = method.GetCustomAttributes(false).First(a => a.GetType().Name == "LispFunctionAttribute").GetType().Assembly;
            var typedValueType = api.GetTypes().First(t => t.Name == "TypedValue");
            var buffer = Activator.CreateInstance(api.GetTypes().First(t => t.Name == "ResultBuffer"));
            var add = buffer.GetType().GetMethod("Add", new[] { typedValueType });
            foreach (var arg in call.Skip(1))
            {
                int code = arg is string ? 5005 : arg is short ? 5003 : 5001;
                add.Invoke(buffer, new[] { Activator.CreateInstance(typedValueType, code, arg) });
            }
            return Format(method.Invoke(method.IsStatic ? null : Instance(method.DeclaringType), new[] { buffer }));
        }

        // Prints what a LISP function returns: a ResultBuffer as a list (ListBegin/ListEnd nest), a string quoted.
        public static string Format(object value)
        {
            if (value == null) return "nil";
            if (value is string) return "\"" + ((string)value).Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"";
            if (value.GetType().Name == "TypedValue")
            {
                var code = Convert.ToInt32(value.GetType().GetProperty("TypeCode").GetValue(value));
                var atom = value.GetType().GetProperty("Value").GetValue(value);
                if (code == 5019) return "nil";
                if (code == 5021) return "T";
                return Format(atom);
            }
            if (value is IEnumerable)
            {
                // Lists nest by ListBegin/ListEnd; as in the CAD program, one element alone is returned as it is.
                var levels = new Stack<List<string>>();
                levels.Push(new List<string>());
                foreach (var item in (IEnumerable)value)
                {
                    var code = item.GetType().Name == "TypedValue" ? Convert.ToInt32(item.GetType().GetProperty("TypeCode").GetValue(item)) : 0;
                    if (code == 5016) levels.Push(new List<string>());
                    else if (code == 5017 && levels.Count > 1) { var inner = levels.Pop(); levels.Peek().Add("(" + string.Join(" ", inner) + ")"); }
                    else levels.Peek().Add(Format(item));
                }
                var top = levels.Last();
                return top.Count == 1 ? top[0] : "(" + string.Join(" ", top) + ")";
            }
            return Convert.ToString(value, CultureInfo.InvariantCulture);
        }

        // Reads one LISP call: strings in double quotes, integers (Int16), reals (Double), other atoms as symbols.
        public static List<object> Parse(string line)
        {
            var items = new List<object>();
            int i = 1;
            while (i < line.Length && line[i] != ')')
            {
                if (char.IsWhiteSpace(line[i])) { i++; continue; }
                if (line[i] == '"')
                {
                    var text = new StringBuilder();
                    for (i++; i < line.Length && line[i] != '"'; i++)
                    {
                        if (line[i] == '\\' && i + 1 < line.Length) i++;
                        text.Append(line[i]);
                    }
                    i++;
                    items.Add(text.ToString());
                    continue;
                }
                int start = i;
                while (i < line.Length && !char.IsWhiteSpace(line[i]) && line[i] != ')') i++;
                var atom = line.Substring(start, i - start);
                short integer;
                double real;
                if (short.TryParse(atom, NumberStyles.Integer, CultureInfo.InvariantCulture, out integer)) items.Add(integer);
                else if (double.TryParse(atom, NumberStyles.Float, CultureInfo.InvariantCulture, out real)) items.Add(real);
                else items.Add(atom);
            }
            return items;
        }
    }
}
