namespace PCProxyLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///The Sink class for  PCProxyLib._ICLSPNotifierEvents </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _ICLSPNotifierEvents_SinkHelper : PCProxyLib._ICLSPNotifierEvents {
        
        /// <summary>
        ///Connection point cookie for  PCProxyLib._ICLSPNotifierEvents_SinkHelper</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///Constructor for  PCProxyLib._ICLSPNotifierEvents_SinkHelper</summary>
        internal _ICLSPNotifierEvents_SinkHelper() {
            // Zero until Advise hands out a real cookie. That cookie is what Unadvise needs to
            // detach this sink.
            this.m_dwCookie = 0;
        }
    }
}
