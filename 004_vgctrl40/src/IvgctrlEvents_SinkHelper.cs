/*
 * Routes each callback of the IvgctrlEvents interface to a public delegate field of matching
 * signature, passing the caller's arguments through unchanged. Each method checks its own field
 * and calls it only when it is set, so a callback with no handler simply returns. Handlers are
 * attached by storing delegates in the fields. The internal constructor limits creation to code in
 * the same assembly and leaves every field empty.
 */
using System.Runtime.InteropServices;

namespace vgctrl40
{

    /// <summary>
    /// ClassInterfaceType.None stops a class interface from being generated, so COM callers reach
    /// this object only through the interfaces it implements, here IvgctrlEvents.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IvgctrlEvents_SinkHelper : IvgctrlEvents
    {
        /// <summary>
        /// There is one delegate field per interface method, and each stays null until assigned. A
        /// multicast delegate stored here runs all of its targets in order when the callback fires.
        /// </summary>
        public IvgctrlEvents_OnLinkChangedEventHandler m_OnLinkChangedDelegate;
        public IvgctrlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
        public IvgctrlEvents_OnOrgChangedEventHandler m_OnOrgChangedDelegate;
        public IvgctrlEvents_OnErrorEventHandler m_OnErrorDelegate;
        public IvgctrlEvents_OnModifyChangeEventHandler m_OnModifyChangeDelegate;
        public IvgctrlEvents_OnDeleteUnitEventHandler m_OnDeleteUnitDelegate;
        public IvgctrlEvents_OnAddUnitEventHandler m_OnAddUnitDelegate;
        public IvgctrlEvents_OnDeleteSheetEventHandler m_OnDeleteSheetDelegate;
        public IvgctrlEvents_OnAddSheetEventHandler m_OnAddSheetDelegate;
        public IvgctrlEvents_OnSelectChangeEventHandler m_OnSelectChangeDelegate;
        public IvgctrlEvents_OnMessageEventHandler m_OnMessageDelegate;
        public IvgctrlEvents_OnSheetChangeEventHandler m_OnSheetChangeDelegate;
        public IvgctrlEvents_OnZoomChangeEventHandler m_OnZoomChangeDelegate;
        public IvgctrlEvents_OnUnitDblClickEventHandler m_OnUnitDblClickDelegate;
        public IvgctrlEvents_OnUnitClickEventHandler m_OnUnitClickDelegate;
        public IvgctrlEvents_OnRButtonDownEventHandler m_OnRButtonDownDelegate;
        /// <summary>
        /// The constructor sets this to zero, and no member of this class reads or changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;

        public void OnLinkChanged(IUnit unit)
        {
            // Without this null test, an unassigned handler would throw NullReferenceException
            // back to whoever raised the callback. Every other method repeats the same guard.
            if (m_OnLinkChangedDelegate != null)
            {
                m_OnLinkChangedDelegate(unit);
            }
        }

        public void OnMouseMove(double x, double y, IUnit unit)
        {
            // The coordinates and the unit are handed on exactly as received. OnRButtonDown uses
            // the same shape.
            if (m_OnMouseMoveDelegate != null)
            {
                m_OnMouseMoveDelegate(x, y, unit);
            }
        }

        public void OnOrgChanged()
        {
            if (m_OnOrgChangedDelegate != null)
            {
                m_OnOrgChangedDelegate();
            }
        }

        public void OnError(string message)
        {
            if (m_OnErrorDelegate != null)
            {
                m_OnErrorDelegate(message);
            }
        }

        public void OnModifyChange(bool modified)
        {
            if (m_OnModifyChangeDelegate != null)
            {
                m_OnModifyChangeDelegate(modified);
            }
        }

        public void OnDeleteUnit(IUnit unit)
        {
            if (m_OnDeleteUnitDelegate != null)
            {
                m_OnDeleteUnitDelegate(unit);
            }
        }

        public void OnAddUnit(IUnit unit)
        {
            if (m_OnAddUnitDelegate != null)
            {
                m_OnAddUnitDelegate(unit);
            }
        }

        public void OnDeleteSheet(ISheet sheet)
        {
            if (m_OnDeleteSheetDelegate != null)
            {
                m_OnDeleteSheetDelegate(sheet);
            }
        }

        public void OnAddSheet(ISheet sheet)
        {
            if (m_OnAddSheetDelegate != null)
            {
                m_OnAddSheetDelegate(sheet);
            }
        }

        public void OnSelectChange()
        {
            if (m_OnSelectChangeDelegate != null)
            {
                m_OnSelectChangeDelegate();
            }
        }

        public void OnMessage(int code, string message)
        {
            // The numeric code and the text both go to the handler unchanged, with no mapping
            // between them here.
            if (m_OnMessageDelegate != null)
            {
                m_OnMessageDelegate(code, message);
            }
        }

        public void OnSheetChange(ISheet sheet)
        {
            if (m_OnSheetChangeDelegate != null)
            {
                m_OnSheetChangeDelegate(sheet);
            }
        }

        public void OnZoomChange(int zoom)
        {
            // The zoom value is passed on without a range check, so any int the caller sends
            // reaches the handler.
            if (m_OnZoomChangeDelegate != null)
            {
                m_OnZoomChangeDelegate(zoom);
            }
        }

        public void OnUnitDblClick(IUnit unit)
        {
            if (m_OnUnitDblClickDelegate != null)
            {
                m_OnUnitDblClickDelegate(unit);
            }
        }

        public void OnUnitClick(IUnit unit)
        {
            if (m_OnUnitClickDelegate != null)
            {
                m_OnUnitClickDelegate(unit);
            }
        }

        public void OnRButtonDown(double x, double y, IUnit unit)
        {
            // Like the other methods, this returns void, so the handler cannot send a result back
            // along this path.
            if (m_OnRButtonDownDelegate != null)
            {
                m_OnRButtonDownDelegate(x, y, unit);
            }
        }

        internal IvgctrlEvents_SinkHelper()
        {
            // This resets the cookie to 0 and all sixteen delegates to null, the same defaults C#
            // already gives fields. A fresh instance therefore ignores every callback until a
            // handler is assigned.
            this.m_dwCookie = 0;
            this.m_OnLinkChangedDelegate = null;
            this.m_OnMouseMoveDelegate = null;
            this.m_OnOrgChangedDelegate = null;
            this.m_OnErrorDelegate = null;
            this.m_OnModifyChangeDelegate = null;
            this.m_OnDeleteUnitDelegate = null;
            this.m_OnAddUnitDelegate = null;
            this.m_OnDeleteSheetDelegate = null;
            this.m_OnAddSheetDelegate = null;
            this.m_OnSelectChangeDelegate = null;
            this.m_OnMessageDelegate = null;
            this.m_OnSheetChangeDelegate = null;
            this.m_OnZoomChangeDelegate = null;
            this.m_OnUnitDblClickDelegate = null;
            this.m_OnUnitClickDelegate = null;
            this.m_OnRButtonDownDelegate = null;
        }
    }
}
