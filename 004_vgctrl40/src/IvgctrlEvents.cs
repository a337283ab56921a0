/*
 * Declares the sixteen events the drawing control raises, each once as a method of IvgctrlEvents
 * and once as a delegate type named after it plus EventHandler, with the same parameters.
 * Axvgctrl's events add the host's handlers to the sink's delegate fields, and the control raises
 * an event by calling the sink's method of that name.
 */
namespace vgctrl40
{
    /// <summary>
    /// The control's event interface; IvgctrlEvents_SinkHelper implements it and hands each call
    /// on to the host's handler.
    /// </summary>
    public interface IvgctrlEvents
    {
        void OnLinkChanged(IUnit unit);
        /// <summary>
        /// As Axvgctrl raises it, x and y are the mouse position in the control's pixels, and unit
        /// is the last unit of the first sheet whose bounds contain that point, or null.
        /// </summary>
        void OnMouseMove(double x, double y, IUnit unit);
        void OnOrgChanged();
        void OnError(string message);
        void OnModifyChange(bool modified);
        void OnDeleteUnit(IUnit unit);
        void OnAddUnit(IUnit unit);
        void OnDeleteSheet(ISheet sheet);
        void OnAddSheet(ISheet sheet);
        void OnSelectChange();
        void OnMessage(int code, string message);
        void OnSheetChange(ISheet sheet);
        void OnZoomChange(int zoom);
        void OnUnitDblClick(IUnit unit);
        void OnUnitClick(IUnit unit);
        void OnRButtonDown(double x, double y, IUnit unit);
    }

    public delegate void IvgctrlEvents_OnLinkChangedEventHandler(IUnit unit);
    public delegate void IvgctrlEvents_OnMouseMoveEventHandler(double x, double y, IUnit unit);
    public delegate void IvgctrlEvents_OnOrgChangedEventHandler();
    public delegate void IvgctrlEvents_OnErrorEventHandler(string message);
    public delegate void IvgctrlEvents_OnModifyChangeEventHandler(bool modified);
    public delegate void IvgctrlEvents_OnDeleteUnitEventHandler(IUnit unit);
    public delegate void IvgctrlEvents_OnAddUnitEventHandler(IUnit unit);
    public delegate void IvgctrlEvents_OnDeleteSheetEventHandler(ISheet sheet);
    public delegate void IvgctrlEvents_OnAddSheetEventHandler(ISheet sheet);
    public delegate void IvgctrlEvents_OnSelectChangeEventHandler();
    public delegate void IvgctrlEvents_OnMessageEventHandler(int code, string message);
    public delegate void IvgctrlEvents_OnSheetChangeEventHandler(ISheet sheet);
    public delegate void IvgctrlEvents_OnZoomChangeEventHandler(int zoom);
    public delegate void IvgctrlEvents_OnUnitDblClickEventHandler(IUnit unit);
    public delegate void IvgctrlEvents_OnUnitClickEventHandler(IUnit unit);
    public delegate void IvgctrlEvents_OnRButtonDownEventHandler(double x, double y, IUnit unit);
}
