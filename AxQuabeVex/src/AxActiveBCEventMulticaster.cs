/*
 * Turns each callback of the QuabeVex _IActiveBCEvents interface into an event raised on the
 * owning AxActiveBC. Each method builds an argument object and passes it to the matching Raise
 * method on the stored parent, with the parent as sender. The parent reference, set once in the
 * constructor, is the only state.
 */
namespace AxQuabeVex
{
	#pragma warning disable 1591

	public class AxActiveBCEventMulticaster : QuabeVex._IActiveBCEvents
	{
		
		/// <summary>
		/// Every callback forwards to this instance and also passes it as sender, so a null parent
		/// makes each callback throw NullReferenceException.
		/// </summary>
		private AxActiveBC parent;
        
		public AxActiveBCEventMulticaster(AxActiveBC parent)
		{
			this.parent = parent;
		}
		        
		/// <summary>
		/// Callbacks without arguments get a new System.EventArgs on each call, not a shared
		/// instance.
		/// </summary>
		public virtual void DblClick()
		{
			System.EventArgs e = new System.EventArgs();
			this.parent.RaiseOnDblClick(parent, e);
		}
        
		public virtual void Click()
		{
			System.EventArgs e = new System.EventArgs();
			this.parent.RaiseOnClickEvent(parent, e);
		}
        
		/// <summary>
		/// Mouse callbacks pass nFlags, x and y unchanged and in the same order into their own
		/// event-argument type.
		/// </summary>
		public virtual void RButtonUp(int nFlags, int x, int y)
		{
			_IActiveBCEvents_RButtonUpEvent e = new _IActiveBCEvents_RButtonUpEvent(nFlags, x, y);
			this.parent.RaiseOnRButtonUp(parent, e);
		}
        
		public virtual void RButtonDown(int nFlags, int x, int y)
		{
			_IActiveBCEvents_RButtonDownEvent e = new _IActiveBCEvents_RButtonDownEvent(nFlags, x, y);
			this.parent.RaiseOnRButtonDown(parent, e);
		}
        
		public virtual void RButtonDblClk(int nFlags, int x, int y)
		{
			_IActiveBCEvents_RButtonDblClkEvent e = new _IActiveBCEvents_RButtonDblClkEvent(nFlags, x, y);
			this.parent.RaiseOnRButtonDblClk(parent, e);
		}
        
		public virtual void LButtonDblClk(int nFlags, int x, int y)
		{
			_IActiveBCEvents_LButtonDblClkEvent e = new _IActiveBCEvents_LButtonDblClkEvent(nFlags, x, y);
			this.parent.RaiseOnLButtonDblClk(parent, e);
		}
        
		public virtual void MouseMove(int nFlags, int x, int y)
		{
			_IActiveBCEvents_MouseMoveEvent e = new _IActiveBCEvents_MouseMoveEvent(nFlags, x, y);
			this.parent.RaiseOnMouseMoveEvent(parent, e);
		}
        
		public virtual void ChangeSize()
		{
			System.EventArgs e = new System.EventArgs();
			this.parent.RaiseOnChangeSize(parent, e);
		}
        
		/// <summary>
		/// AfterDraw, like ChangeSize, carries no data from the interface.
		/// </summary>
		public virtual void AfterDraw()
		{
			System.EventArgs e = new System.EventArgs();
			this.parent.RaiseOnAfterDraw(parent, e);
		}
        
		public virtual void LButtonUp(int nFlags, int x, int y)
		{
			_IActiveBCEvents_LButtonUpEvent e = new _IActiveBCEvents_LButtonUpEvent(nFlags, x, y);
			this.parent.RaiseOnLButtonUp(parent, e);
		}
        
		public virtual void LButtonDown(int nFlags, int x, int y)
		{
			_IActiveBCEvents_LButtonDownEvent e = new _IActiveBCEvents_LButtonDownEvent(nFlags, x, y);
			this.parent.RaiseOnLButtonDown(parent, e);
		}
        
	}
}
