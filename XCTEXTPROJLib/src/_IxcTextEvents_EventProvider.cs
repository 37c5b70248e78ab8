namespace XCTEXTPROJLib
{
    using System;
    
    
    /// <summary>
    /// The events of _IxcTextEvents_Event, each served by the add_ and remove_ methods of the other
    /// part of this class, and the cleanup that Dispose runs.
    /// </summary>
    internal sealed partial class _IxcTextEvents_EventProvider
    {
        
        event _IxcTextEvents_ChangeEventHandler _IxcTextEvents_Event.Change
        {
            add { this.add_Change(value); }
            remove { this.remove_Change(value); }
        }
        
        event _IxcTextEvents_KeyPressEventHandler _IxcTextEvents_Event.KeyPress
        {
            add { this.add_KeyPress(value); }
            remove { this.remove_KeyPress(value); }
        }
        
        event _IxcTextEvents_KeyUpEventHandler _IxcTextEvents_Event.KeyUp
        {
            add { this.add_KeyUp(value); }
            remove { this.remove_KeyUp(value); }
        }
        
        event _IxcTextEvents_KeyDownEventHandler _IxcTextEvents_Event.KeyDown
        {
            add { this.add_KeyDown(value); }
            remove { this.remove_KeyDown(value); }
        }
        
        event _IxcTextEvents_NotifyCompositionEventHandler _IxcTextEvents_Event.NotifyComposition
        {
            add { this.add_NotifyComposition(value); }
            remove { this.remove_NotifyComposition(value); }
        }
        
        /// <summary>
        /// Unadvises every sink helper still in the list, then drops the connection point and the
        /// list, so that a later add_ looks the connection point up again.
        /// </summary>
        public void Finalize()
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint != null))
                {
                    foreach (_IxcTextEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
