// Stand-in for the ActiveX drawing control: the drawing model behind Axvgctrl (sheets, units,
// groups and the selection), read from the plain-text .tbl format described in the README.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using vgctrl40;

namespace Axvgctrl40
{
    /// <summary>
    /// Each sheet keeps its units in a list in the order they were read or added. UnitAt returns
    /// the last unit containing the point, and OnPaint draws the units in list order, so later
    /// units lie on top. Every property set and selection change calls Sheet.Changed, which
    /// repaints the owning control; selection changes also raise OnSelectChange. Read builds sheets
    /// from Sheet, Group, Line, Text and Elliment records, and a group may name only units that
    /// appear earlier in the file. AddUnit copies none of the symbol's units: it sizes the element
    /// by their union and names it with the symbol and the lowest free number, so with Valve1
    /// present the next is Valve2.
    /// </summary>
    public class Unit : IUnit
    {
        internal readonly Sheet Sheet;
        internal readonly RectangleF Bounds;
        internal readonly Dictionary<string, object> Properties = new Dictionary<string, object>();

        internal Unit(Sheet sheet, string name, RectangleF bounds)
        {
            Sheet = sheet;
            Name = name;
            Bounds = bounds;
        }

        public string Name { get; private set; }

        internal object Get(string name)
        {
            object value;
            Properties.TryGetValue(name, out value);
            return value;
        }

        internal void Set(string name, object value)
        {
            Properties[name] = value;
            Sheet.Changed();
        }
    }

    public class LineUnit : Unit, ILine
    {
        internal LineUnit(Sheet sheet, string name, RectangleF bounds) : base(sheet, name, bounds) { }
    }

    public class TextUnit : Unit, IText
    {
        internal TextUnit(Sheet sheet, string name, RectangleF bounds) : base(sheet, name, bounds) { }

        public string Text
        {
            get { return Convert.ToString(Get("Text")); }
            set { Set("Text", value); }
        }

        /// <summary>A COLORREF, 0x00BBGGRR; white where the file gives none.</summary>
        public uint BackColor
        {
            get { return Convert.ToUInt32(Get("BackColor") ?? 0xFFFFFFu); }
            set { Set("BackColor", value); }
        }
    }

    public class EllimentUnit : Unit, IElliment
    {
        /// <summary>A linked element needs its library; an embedded one holds its own copy.</summary>
        internal bool Linked;

        internal EllimentUnit(Sheet sheet, string name, RectangleF bounds) : base(sheet, name, bounds) { }

        public object GetPropertyValue(string name) { return Get(name); }

        public void SetPropertyValue(string name, object value) { Set(name, value); }
    }

    public class Group : IGroup
    {
        readonly List<Unit> units;

        internal Group(string name, IEnumerable<Unit> units)
        {
            Name = name;
            this.units = units.ToList();
        }

        public string Name { get; set; }
        public int UnitCount { get { return units.Count; } }
        public IUnit Units(int index) { return units[index]; }
        public void Remove(IUnit unit) { units.Remove(unit as Unit); }
    }

    public class Selection : ISelection
    {
        readonly Sheet sheet;
        internal readonly List<Unit> Units = new List<Unit>();

        internal Selection(Sheet sheet) { this.sheet = sheet; }

        public void Clear()
        {
            Units.Clear();
            sheet.SelectChanged();
        }

        public void Add(IUnit unit)
        {
            Units.Add((Unit)unit);
            sheet.SelectChanged();
        }
    }

    public class Sheet : ISheet
    {
        internal readonly Axvgctrl Owner;
        internal readonly List<Unit> Units = new List<Unit>();
        readonly List<Group> groups = new List<Group>();
        internal readonly Selection Selected;

        internal Sheet(Axvgctrl owner, string name)
        {
            Owner = owner;
            Name = name;
            Selected = new Selection(this);
        }

        public string Name { get; private set; }
        public int UnitCount { get { return Units.Count; } }
        IUnit ISheet.Units(int index) { return Units[index]; }
        public IUnit UnitByName(string name) { return Units.Find(u => u.Name == name); }
        public int GroupCount { get { return groups.Count; } }
        public IGroup GroupByName(string name) { return groups.Find(g => g.Name == name); }
        public ISelection Selection { get { return Selected; } }

        public IGroup AddGroup()
        {
            var group = new Group("Group" + (groups.Count + 1), Selected.Units);
            groups.Add(group);
            return group;
        }

        public void DeleteGroup(IGroup group) { groups.Remove(group as Group); }

        public IElliment AddUnit(string symbol, double x, double y, double width, double height)
        {
            Sheet source = Axvgctrl.Symbol(symbol);
            if (source == null)
            {
                Owner.Error("The library has no symbol " + symbol);
                return null;
            }
            // A symbol's size is the extent of its units.
            RectangleF extent = source.Units.Select(u => u.Bounds).DefaultIfEmpty().Aggregate(RectangleF.Union);
            int n = 1;
            while (UnitByName(symbol + n) != null) n++;
            var element = new EllimentUnit(this, symbol + n, new RectangleF((float)x, (float)y,
                width == 0 ? extent.Width : (float)width, height == 0 ? extent.Height : (float)height));
            element.Linked = !Owner.EllimentEmbed;
            Units.Add(element);
            Owner.Sink.OnAddUnit(element);
            Changed();
            return element;
        }

        /// <summary>
        /// Can't draw: the caller passes a handle cut to 32 bits, which on a 64-bit runtime is not
        /// a usable device context (drawing on it ends the process), so the bitmap stays blank.
        /// </summary>
        public void PaintIn(int hdc, int width, int height) { }

        internal Unit UnitAt(Point point) { return Units.FindLast(u => u.Bounds.Contains(point)); }

        internal void Changed() { Owner.Invalidate(); }

        internal void SelectChanged()
        {
            Owner.Sink.OnSelectChange();
            Changed();
        }

        /// <summary>Reads a .tbl drawing: one record a line, fields split by spaces.</summary>
        internal static List<Sheet> Read(Axvgctrl owner, string file)
        {
            var sheets = new List<Sheet>();
            Sheet sheet = null;
            foreach (string line in File.ReadAllLines(file, Encoding.UTF8))
            {
                string[] f = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                if (f.Length == 0 || f[0].StartsWith("#")) continue;
                if (f[0] == "Sheet")
                {
                    sheets.Add(sheet = new Sheet(owner, f[1]));
                    continue;
                }
                if (f[0] == "Group")
                {
                    sheet.groups.Add(new Group(f[1], f.Skip(2).Select(name =>
                        (Unit)sheet.UnitByName(name) ?? throw new FormatException("No unit " + name))));
                    continue;
                }
                var bounds = new RectangleF(Number(f[2]), Number(f[3]), Number(f[4]), Number(f[5]));
                Unit unit = f[0] == "Line" ? new LineUnit(sheet, f[1], bounds)
                    : f[0] == "Text" ? new TextUnit(sheet, f[1], bounds)
                    : f[0] == "Elliment" ? (Unit)new EllimentUnit(sheet, f[1], bounds)
                    : throw new FormatException("Unknown record " + f[0]);
                foreach (string property in f.Skip(6))
                {
                    string[] pair = property.Split(new[] { '=' }, 2);
                    bool flag;
                    unit.Properties[pair[0]] = bool.TryParse(pair[1], out flag) ? (object)flag : pair[1];
                }
                sheet.Units.Add(unit);
            }
            return sheets;
        }

        static float Number(string text) { return float.Parse(text, CultureInfo.InvariantCulture); }
    }
}
