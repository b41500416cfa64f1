namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Table interface, with the members the program calls.
    /// </summary>
    public interface IDataTable {
        
        [DispId(2)]
        void Commit();
        
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetString([In] [MarshalAs(UnmanagedType.BStr)] string bString);
        
        [DispId(14)]
        void AddStringIdx([In] [MarshalAs(UnmanagedType.BStr)] string bIndex, [In] [MarshalAs(UnmanagedType.BStr)] string bStr);
    }
    
    /// <summary>
    /// The table as the program names it.
    /// </summary>
    public interface DataTable : IDataTable {
    }
}
