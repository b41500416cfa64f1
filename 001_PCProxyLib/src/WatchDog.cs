namespace PCProxyLib {
    using System;
    
    
    /// <summary>
    /// Watchdog service query. Returns nonzero when the service status could be read; the start
    /// and current states come back through the two refs.
    /// </summary>
    public interface WatchDog {
        
        int GetServiceStatus(ref int pStartState, ref int pCurrentState);
    }
}
