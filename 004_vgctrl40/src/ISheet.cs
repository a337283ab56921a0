namespace vgctrl40
{
    /// <summary>A unit of a sheet: a line, a text or an element placed from a library symbol.</summary>
    public interface IUnit
    {
        string Name { get; }
    }

    public interface ILine : IUnit
    {
    }

    public interface IText : IUnit
    {
        string Text { get; set; }

        /// <summary>A COLORREF, 0x00BBGGRR: 255 is red.</summary>
        uint BackColor { get; set; }
    }

    public interface IElliment : IUnit
    {
        object GetPropertyValue(string name);
        void SetPropertyValue(string name, object value);
    }

    /// <summary>A named set of units of one sheet. Indexes start at 0.</summary>
    public interface IGroup
    {
        string Name { get; set; }
        int UnitCount { get; }
        IUnit Units(int index);
        void Remove(IUnit unit);
    }

    public interface ISelection
    {
        void Clear();
        void Add(IUnit unit);
    }

    /// <summary>
    /// One page of a drawing, or one symbol of a library. Indexes start at 0; UnitByName and
    /// GroupByName return null for a name that isn't there.
    /// </summary>
    public interface ISheet
    {
        string Name { get; }
        int UnitCount { get; }
        IUnit Units(int index);
        IUnit UnitByName(string name);
        int GroupCount { get; }
        IGroup GroupByName(string name);

        /// <summary>Makes a group of the selected units.</summary>
        IGroup AddGroup();
        void DeleteGroup(IGroup group);

        /// <summary>Places an element of the library's symbol; width and height 0 take the symbol's size.</summary>
        IElliment AddUnit(string symbol, double x, double y, double width, double height);
        ISelection Selection { get; }
        void PaintIn(int hdc, int width, int height);
    }
}
