namespace PCProxyLib {
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    ///The EventProvider class for  PCProxyLib._ICLSPNotifierEvents </summary>
    internal sealed class _ICLSPNotifierEvents_EventProvider : PCProxyLib._ICLSPNotifierEvents_Event, IDisposable {
        
        /// <summary>
        ///The IConnectionPointContainer object for this  PCProxyLib._ICLSPNotifierEvents event provider</summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        ///The IConnectionPoint object for this  PCProxyLib._ICLSPNotifierEvents event provider</summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        ///An ArrayList object to hold all connection point cookies for  PCProxyLib._ICLSPNotifierEvents event provider</summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Must run before anything reads m_ConnectionPoint or m_aEventSinkHelpers, since both stay
        /// null until it does.
        /// </summary>
        private void Init() {
            // Locate the COM connection point object which represents this
            //  _ICLSPNotifierEvents COM interface.
            IConnectionPoint connectionPoint = null;
            // The connection point is looked up by this interface ID, so it must match the COM
            // event interface exactly.
            Guid tempGuid = new System.Guid(0x7714aea4, ((System.UInt16)(0xe13a)), ((System.UInt16)(0x48a9)), ((byte)(0xb9)), ((byte)(0xab)), ((byte)(0x85)), ((byte)(0x8f)), ((byte)(0xe5)), ((byte)(0xe8)), ((byte)(0x2f)), ((byte)(0x4a)));
            // ComTypes.IConnectionPointContainer returns no HRESULT, so a failed lookup surfaces
            // as an exception and the fields below stay unset.
            m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out connectionPoint);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(connectionPoint));
            // Holds one sink helper per subscription, each carrying the cookie needed to
            // disconnect it later.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        ///Constructor for  PCProxyLib._ICLSPNotifierEvents_EventProvider</summary>
        public _ICLSPNotifierEvents_EventProvider(System.Object pObject) {
            // Save the object reference that points to the COM object.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pObject));
        }
        
        /// <summary>
        ///Dispose Method for PCProxyLib._ICLSPNotifierEvents_EventProvider</summary>
        public void Dispose() {
            // Invokes the object's Finalize through reflection, then SuppressFinalize keeps the
            // collector from running it a second time.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            // Take yourself off the Finalization queue 
            // to prevent finalization code for this object
            // from executing a second time.
            System.GC.SuppressFinalize(this);
        }
    }
}
