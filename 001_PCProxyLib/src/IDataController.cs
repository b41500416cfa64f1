namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Controller interface, with the members the program calls.
    /// </summary>
    public interface IDataController {
        
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataTable GetTable([In] _Tables aTableType);
        
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Load();
        
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Save();
        
        [DispId(10)]
        int IsRedirector();
    }
    
    /// <summary>
    /// The controller as the program names it.
    /// </summary>
    public interface DataController : IDataController {
    }
}
