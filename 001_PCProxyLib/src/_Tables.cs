namespace PCProxyLib
{
    
    
    /// <summary>
    /// _Tables
    /// </summary>
    public enum _Tables
    {
        
        /// <summary>
        /// dtApplication
        /// </summary>
        dtApplication = 0,
        
        /// <summary>
        /// dtPort
        /// </summary>
        dtPort = 1,
        
        /// <summary>
        /// dtIP
        /// </summary>
        dtIP = 2,
        
        /// <summary>
        /// dtApplicationInv
        /// </summary>
        dtApplicationInv = 3,
        
        /// <summary>
        /// dtPortInv
        /// </summary>
        dtPortInv = 4,
        
        /// <summary>
        /// dtIPInv
        /// </summary>
        dtIPInv = 5,
        
        /// <summary>
        /// dtSSLApps
        /// </summary>
        dtSSLApps = 6,
        
        /// <summary>
        /// dtFlags
        /// </summary>
        dtFlags = 7,
        
        /// <summary>
        /// dtProxy
        /// </summary>
        dtProxy = 8,
        
        /// <summary>
        /// dtHardExclude
        /// </summary>
        dtHardExclude = 9,
        
        /// <summary>
        /// dtHardInclude
        /// </summary>
        dtHardInclude = 10,
        
        /// <summary>
        /// dtApplicationUDP
        /// </summary>
        dtApplicationUDP = 11,
        
        /// <summary>
        /// dtPortUDP
        /// </summary>
        dtPortUDP = 12,
        
        /// <summary>
        /// dtIPUDP
        /// </summary>
        dtIPUDP = 13,
        
        /// <summary>
        /// dtApplicationInvUDP
        /// </summary>
        dtApplicationInvUDP = 14,
        
        /// <summary>
        /// dtPortInvUDP
        /// </summary>
        dtPortInvUDP = 15,
        
        /// <summary>
        /// dtIPInvUDP
        /// </summary>
        dtIPInvUDP = 16,
        
        /// <summary>
        /// dtApplicationTCPI
        /// </summary>
        dtApplicationTCPI = 17,
        
        /// <summary>
        /// dtPortTCPI
        /// </summary>
        dtPortTCPI = 18,
        
        /// <summary>
        /// dtIPTCPI
        /// </summary>
        dtIPTCPI = 19,
        
        /// <summary>
        /// dtApplicationInvTCPI
        /// </summary>
        dtApplicationInvTCPI = 20,
        
        /// <summary>
        /// dtPortInvTCPI
        /// </summary>
        dtPortInvTCPI = 21,
        
        /// <summary>
        /// dtIPInvTCPI
        /// </summary>
        dtIPInvTCPI = 22,
        
        /// <summary>
        /// Table_Dlltoload
        /// </summary>
        Table_Dlltoload = 23,
    }
}
