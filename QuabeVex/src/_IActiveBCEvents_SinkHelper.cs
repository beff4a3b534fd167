namespace QuabeVex {
    using System.Runtime.InteropServices;
    using System.Security.Permissions;

    /// <summary>
    /// Setting ClassInterfaceType.None stops a class interface from being generated, so COM clients
    /// reach this object only through the interfaces it implements, here _IActiveBCEvents.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IActiveBCEvents_SinkHelper : _IActiveBCEvents {
        /// <summary>
        /// Each public delegate field backs one event method below; a null field means that event
        /// is ignored, and a multicast delegate calls every attached handler in order.
        /// </summary>
        public _IActiveBCEvents_DblClickEventHandler m_DblClickDelegate;
        public _IActiveBCEvents_ClickEventHandler m_ClickDelegate;
        public _IActiveBCEvents_RButtonUpEventHandler m_RButtonUpDelegate;
        public _IActiveBCEvents_RButtonDownEventHandler m_RButtonDownDelegate;
        public _IActiveBCEvents_RButtonDblClkEventHandler m_RButtonDblClkDelegate;
        public _IActiveBCEvents_LButtonDblClkEventHandler m_LButtonDblClkDelegate;
        public _IActiveBCEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _IActiveBCEvents_ChangeSizeEventHandler m_ChangeSizeDelegate;
        public _IActiveBCEvents_AfterDrawEventHandler m_AfterDrawDelegate;
        public _IActiveBCEvents_LButtonUpEventHandler m_LButtonUpDelegate;
        public _IActiveBCEvents_LButtonDownEventHandler m_LButtonDownDelegate;
        /// <summary>
        /// The constructor sets this to 0; no method in this class reads or changes it.
        /// </summary>
        public int m_dwCookie;

        #region _IActiveBCEvents Members

        /// <summary>
        /// Every event method follows the same pattern: it runs its delegate only when the field is
        /// non-null, so an event with no handler returns without doing anything.
        /// </summary>
        public void DblClick() {
            if ((this.m_DblClickDelegate != null)) {
                this.m_DblClickDelegate();
                return;
            }
        }

        public void Click() {
            if ((this.m_ClickDelegate != null)) {
                this.m_ClickDelegate();
                return;
            }
        }

        /// <summary>
        /// The three arguments pass through unchanged; for example RButtonUp(0, 10, 20) with a
        /// handler set calls that handler with 0, 10 and 20, and with none set does nothing.
        /// </summary>
        public void RButtonUp(int nFlags, int x, int y) {
            if ((this.m_RButtonUpDelegate != null)) {
                this.m_RButtonUpDelegate(nFlags, x, y);
                return;
            }
        }

        public void RButtonDown(int nFlags, int x, int y) {
            if ((this.m_RButtonDownDelegate != null)) {
                this.m_RButtonDownDelegate(nFlags, x, y);
                return;
            }
        }

        public void RButtonDblClk(int nFlags, int x, int y) {
            if ((this.m_RButtonDblClkDelegate != null)) {
                this.m_RButtonDblClkDelegate(nFlags, x, y);
                return;
            }
        }

        public void LButtonDblClk(int nFlags, int x, int y) {
            if ((this.m_LButtonDblClkDelegate != null)) {
                this.m_LButtonDblClkDelegate(nFlags, x, y);
                return;
            }
        }

        public void MouseMove(int nFlags, int x, int y) {
            if ((this.m_MouseMoveDelegate != null)) {
                this.m_MouseMoveDelegate(nFlags, x, y);
                return;
            }
        }

        /// <summary>
        /// ChangeSize and AfterDraw take no arguments, so their handlers learn only that the event
        /// happened.
        /// </summary>
        public void ChangeSize() {
            if ((this.m_ChangeSizeDelegate != null)) {
                this.m_ChangeSizeDelegate();
                return;
            }
        }

        public void AfterDraw() {
            if ((this.m_AfterDrawDelegate != null)) {
                this.m_AfterDrawDelegate();
                return;
            }
        }

        public void LButtonUp(int nFlags, int x, int y) {
            if ((this.m_LButtonUpDelegate != null)) {
                this.m_LButtonUpDelegate(nFlags, x, y);
                return;
            }
        }

        /// <summary>
        /// An exception thrown by a handler is not caught here and leaves this method to its
        /// caller.
        /// </summary>
        public void LButtonDown(int nFlags, int x, int y) {
            if ((this.m_LButtonDownDelegate != null)) {
                this.m_LButtonDownDelegate(nFlags, x, y);
                return;
            }
        }
        #endregion

        /// <summary>
        /// Internal, so only code in this assembly can create a sink; the assignments give the same
        /// values the fields would hold by default, leaving every event unhandled until a delegate
        /// is assigned.
        /// </summary>
        internal _IActiveBCEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_DblClickDelegate = null;
            this.m_ClickDelegate = null;
            this.m_RButtonUpDelegate = null;
            this.m_RButtonDownDelegate = null;
            this.m_RButtonDblClkDelegate = null;
            this.m_LButtonDblClkDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_ChangeSizeDelegate = null;
            this.m_AfterDrawDelegate = null;
            this.m_LButtonUpDelegate = null;
            this.m_LButtonDownDelegate = null;
        }
    }
}
