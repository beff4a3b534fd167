namespace AxQuabeVex
{
    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.RButtonUp</c> event.</summary>
    public class _IActiveBCEvents_RButtonUpEvent {
        /// <summary>
        /// Every event class here repeats this layout: nFlags, x, y as public mutable fields,
        /// filled in that order by the constructor. A handler can overwrite them, and any later
        /// handler for the same event will see the changed values.
        /// </summary>
        public int nFlags;
        public int x;
        public int y;

        /// <summary>
        /// Arguments are taken positionally as (nFlags, x, y). Since all three are int, a call that
        /// swaps x and y still compiles, so the order has to be kept by hand.
        /// </summary>
        public  _IActiveBCEvents_RButtonUpEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.RButtonDown</c> event.</summary>
    public class _IActiveBCEvents_RButtonDownEvent {
        public int nFlags;
        public int x;
        public int y;

        /// <summary>
        /// This constructor does no validation or clamping. Negative or out-of-range coordinates
        /// are stored exactly as passed.
        /// </summary>
        public  _IActiveBCEvents_RButtonDownEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.RButtonDblClk</c> event.</summary>
    public class _IActiveBCEvents_RButtonDblClkEvent {
        public int nFlags;
        public int x;
        public int y;

        public  _IActiveBCEvents_RButtonDblClkEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.LButtonDblClk</c> event.</summary>
    public class _IActiveBCEvents_LButtonDblClkEvent {
        public int nFlags;
        public int x;
        public int y;

        public  _IActiveBCEvents_LButtonDblClkEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.MouseMove</c> event.</summary>
    public class _IActiveBCEvents_MouseMoveEvent {
        /// <summary>
        /// For MouseMove, nFlags carries the button and modifier state while the pointer moves, not
        /// a single button press, so it may be zero when no button is held.
        /// </summary>
        public int nFlags;
        public int x;
        public int y;

        /// <summary>
        /// There is one instance per raised event. The fields keep the values given here unless a
        /// handler changes them.
        /// </summary>
        public  _IActiveBCEvents_MouseMoveEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.LButtonUp</c> event.</summary>
    public class _IActiveBCEvents_LButtonUpEvent {
        public int nFlags;
        public int x;
        public int y;

        public  _IActiveBCEvents_LButtonUpEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Arguments for the <c>_IActiveBCEvents_Event.LButtonDown</c> event.</summary>
    public class _IActiveBCEvents_LButtonDownEvent {
        public int nFlags;
        public int x;
        public int y;

        public  _IActiveBCEvents_LButtonDownEvent (int nFlags, int x, int y)
        {
            this.nFlags = nFlags;
            this.x = x;
            this.y = y;
        }
    }

    ///<summary>Represents the method that handles the <c>LButtonDblClk</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_LButtonDblClkEventHandler(object sender, _IActiveBCEvents_LButtonDblClkEvent e);

    ///<summary>Represents the method that handles the <c>LButtonDown</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_LButtonDownEventHandler(object sender, _IActiveBCEvents_LButtonDownEvent e);

    ///<summary>Represents the method that handles the <c>LButtonUp</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_LButtonUpEventHandler(object sender, _IActiveBCEvents_LButtonUpEvent e);

    ///<summary>Represents the method that handles the <c>MouseMove</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_MouseMoveEventHandler(object sender, _IActiveBCEvents_MouseMoveEvent e);

    ///<summary>Represents the method that handles the <c>RButtonDblClk</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_RButtonDblClkEventHandler(object sender, _IActiveBCEvents_RButtonDblClkEvent e);

    ///<summary>Represents the method that handles the <c>RButtonDown</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_RButtonDownEventHandler(object sender, _IActiveBCEvents_RButtonDownEvent e);

    ///<summary>Represents the method that handles the <c>RButtonUp</c> event of a <c>_IActiveBCEvents_Event</c>.</summary>
    public delegate void _IActiveBCEvents_RButtonUpEventHandler(object sender, _IActiveBCEvents_RButtonUpEvent e);
}
