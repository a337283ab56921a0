// Stand-in for the ActiveX drawing control and its host wrapper. There is no COM here, and
// AxHost can't create its handle under Mono, so this is a plain Control that reads .tbl drawings,
// places library symbols, keeps a selection and paints each unit as its rectangle and name.
// It doesn't zoom, scroll, link, delete units or sheets, or send messages.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using vgctrl40;

namespace Axvgctrl40
{
    /// <summary>
    /// A Windows Forms control that keeps a list of sheets but shows, edits and hit-tests only the
    /// first, and reports everything through its sink. Design and Run both just call Open, so there
    /// is no separate edit and run mode. A left press selects the unit under it unless a NewUnit
    /// symbol is pending; a left release then places that symbol. Moves, right presses and
    /// double-clicks are reported with the unit under the pointer. The static library field is
    /// shared by every instance, so any control's AddUnit finds its symbols in the sheets of the
    /// one library control.
    /// </summary>
    public class Axvgctrl : Control, ISupportInitialize
    {
        static Axvgctrl library;
        static int cookies;
        internal readonly IvgctrlEvents_SinkHelper Sink = new IvgctrlEvents_SinkHelper();
        readonly List<Sheet> sheets = new List<Sheet>();
        readonly Dictionary<string, string> systemParams = new Dictionary<string, string>();
        string newSymbol;
        int newMode;
        Point press;

        public Axvgctrl()
        {
            Sink.m_dwCookie = ++cookies;
            BackColor = Color.White;
            DoubleBuffered = true;
            MouseMove += (sender, e) => Sink.OnMouseMove(e.X, e.Y, Page.UnitAt(e.Location));
            Open("");
        }

        /// <summary>Kept, unused: the stand-in has no saved state.</summary>
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        public void Design(string file) { Open(file); }
        public void Run(string file) { Open(file); }

        /// <summary>"" makes a new drawing; a file that can't be read leaves an empty one.</summary>
        void Open(string file)
        {
            sheets.Clear();
            try
            {
                if (file != "") sheets.AddRange(Sheet.Read(this, file));
            }
            catch (Exception e)
            {
                Error(file + ": " + e.Message);
            }
            if (sheets.Count == 0) sheets.Add(new Sheet(this, "Sheet1"));
            Invalidate();
        }

        public int SheetCount { get { return sheets.Count; } }
        public ISheet Sheets(int index) { return sheets[index]; }
        public ISheet ActiveSheet { get { return Page; } }
        Sheet Page { get { return sheets[0]; } }

        /// <summary>The one control whose sheets NewUnit and AddUnit take as symbols: the last set wins.</summary>
        public bool Library
        {
            get { return library == this; }
            set
            {
                if (value) library = this;
                else if (library == this) library = null;
            }
        }

        internal static Sheet Symbol(string name)
        {
            return library == null ? null : library.sheets.Find(s => s.Name == name);
        }

        /// <summary>Runs an assignment "SystemParams.Name = value".</summary>
        public void Execute(string statement)
        {
            Match m = Regex.Match(statement, @"^\s*SystemParams\.(\w+)\s*=\s*(\S+)\s*$");
            if (m.Success) systemParams[m.Groups[1].Value] = m.Groups[2].Value;
            else Error("Can't execute " + statement);
        }

        internal bool EllimentEmbed
        {
            get
            {
                string value;
                return !systemParams.TryGetValue("EllimentEmbed", out value) || !value.Equals("false", StringComparison.OrdinalIgnoreCase);
            }
        }

        /// <summary>
        /// The next drag on the page places an element of the symbol: mode 0 in the box from press to
        /// release, mode 1 at the release point in the symbol's own size.
        /// </summary>
        public void NewUnit(string symbol, int mode)
        {
            newSymbol = symbol;
            newMode = mode;
        }

        internal void Error(string message) { Sink.OnError(message); }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            press = e.Location;
            Unit unit = Page.UnitAt(e.Location);
            if (e.Button == MouseButtons.Right) Sink.OnRButtonDown(e.X, e.Y, unit);
            if (e.Button != MouseButtons.Left || newSymbol != null) return;
            Page.Selection.Clear();
            if (unit != null) Page.Selection.Add(unit);
            Sink.OnUnitClick(unit);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button != MouseButtons.Left || newSymbol == null) return;
            string symbol = newSymbol;
            newSymbol = null;
            if (newMode == 0)
                Page.AddUnit(symbol, Math.Min(press.X, e.X), Math.Min(press.Y, e.Y), Math.Abs(e.X - press.X), Math.Abs(e.Y - press.Y));
            else
                Page.AddUnit(symbol, e.X, e.Y, 0, 0);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            Sink.OnUnitDblClick(Page.UnitAt(e.Location));
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (Unit unit in Page.Units)
            {
                Rectangle r = Rectangle.Round(unit.Bounds);
                var text = unit as TextUnit;
                if (text != null)
                    using (var fill = new SolidBrush(ColorTranslator.FromWin32((int)text.BackColor)))
                        e.Graphics.FillRectangle(fill, r);
                e.Graphics.DrawRectangle(Pens.Black, r);
                e.Graphics.DrawString(text != null ? text.Text : unit.Name, Font, Brushes.Black, unit.Bounds);
                if (!Page.Selected.Units.Contains(unit)) continue;
                var element = unit as EllimentUnit;
                using (var frame = new Pen(element != null && element.Linked ? Color.DarkGreen : Color.Blue, 3))
                    e.Graphics.DrawRectangle(frame, Rectangle.Inflate(r, 3, 3));
            }
        }

        protected override void Dispose(bool disposing)
        {
            Sink.m_dwCookie = 0;
            Library = false;
            base.Dispose(disposing);
        }

        // The host's handlers go into the sink's delegate fields, and the control raises each event
        // by calling the sink.
        public event IvgctrlEvents_OnLinkChangedEventHandler OnLinkChanged { add { Sink.m_OnLinkChangedDelegate += value; } remove { Sink.m_OnLinkChangedDelegate -= value; } }
        public new event IvgctrlEvents_OnMouseMoveEventHandler OnMouseMove { add { Sink.m_OnMouseMoveDelegate += value; } remove { Sink.m_OnMouseMoveDelegate -= value; } }
        public event IvgctrlEvents_OnOrgChangedEventHandler OnOrgChanged { add { Sink.m_OnOrgChangedDelegate += value; } remove { Sink.m_OnOrgChangedDelegate -= value; } }
        public event IvgctrlEvents_OnErrorEventHandler OnError { add { Sink.m_OnErrorDelegate += value; } remove { Sink.m_OnErrorDelegate -= value; } }
        public event IvgctrlEvents_OnModifyChangeEventHandler OnModifyChange { add { Sink.m_OnModifyChangeDelegate += value; } remove { Sink.m_OnModifyChangeDelegate -= value; } }
        public event IvgctrlEvents_OnDeleteUnitEventHandler OnDeleteUnit { add { Sink.m_OnDeleteUnitDelegate += value; } remove { Sink.m_OnDeleteUnitDelegate -= value; } }
        public event IvgctrlEvents_OnAddUnitEventHandler OnAddUnit { add { Sink.m_OnAddUnitDelegate += value; } remove { Sink.m_OnAddUnitDelegate -= value; } }
        public event IvgctrlEvents_OnDeleteSheetEventHandler OnDeleteSheet { add { Sink.m_OnDeleteSheetDelegate += value; } remove { Sink.m_OnDeleteSheetDelegate -= value; } }
        public event IvgctrlEvents_OnAddSheetEventHandler OnAddSheet { add { Sink.m_OnAddSheetDelegate += value; } remove { Sink.m_OnAddSheetDelegate -= value; } }
        public event IvgctrlEvents_OnSelectChangeEventHandler OnSelectChange { add { Sink.m_OnSelectChangeDelegate += value; } remove { Sink.m_OnSelectChangeDelegate -= value; } }
        public event IvgctrlEvents_OnMessageEventHandler OnMessage { add { Sink.m_OnMessageDelegate += value; } remove { Sink.m_OnMessageDelegate -= value; } }
        public event IvgctrlEvents_OnSheetChangeEventHandler OnSheetChange { add { Sink.m_OnSheetChangeDelegate += value; } remove { Sink.m_OnSheetChangeDelegate -= value; } }
        public event IvgctrlEvents_OnZoomChangeEventHandler OnZoomChange { add { Sink.m_OnZoomChangeDelegate += value; } remove { Sink.m_OnZoomChangeDelegate -= value; } }
        public event IvgctrlEvents_OnUnitDblClickEventHandler OnUnitDblClick { add { Sink.m_OnUnitDblClickDelegate += value; } remove { Sink.m_OnUnitDblClickDelegate -= value; } }
        public event IvgctrlEvents_OnUnitClickEventHandler OnUnitClick { add { Sink.m_OnUnitClickDelegate += value; } remove { Sink.m_OnUnitClickDelegate -= value; } }
        public event IvgctrlEvents_OnRButtonDownEventHandler OnRButtonDown { add { Sink.m_OnRButtonDownDelegate += value; } remove { Sink.m_OnRButtonDownDelegate -= value; } }
    }
}
