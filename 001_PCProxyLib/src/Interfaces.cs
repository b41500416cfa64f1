/*
 * Empty interface and enum declarations that other types refer to by name. None has members, so
 * nothing can be called through them, and each non-I-prefixed interface only inherits the members
 * of the interface it derives from.
 */
namespace PCProxyLib {
    
    
    /// <summary>
    /// Interfaces and enums the coclasses name; the program calls none of their members.
    /// </summary>
    public interface IDataStatistics {
    }
    
    public interface DataStatistics : IDataStatistics {
    }
    
    public interface IDataTableFields {
    }
    
    public interface DataTableFields : IDataTableFields {
    }
    
    public interface IDataTableHolder {
    }
    
    public interface DataTableHolder : IDataTableHolder {
    }
    
    public interface DataContainer : IDataContainer {
    }
    
    public interface IParentalControl {
    }
    
    public interface _ICLSPNotifierEvents {
    }
    
    public interface _ICLSPNotifierEvents_Event {
    }
    
    /// <summary>
    /// With no members declared, a value of this enum can only come from an integer cast, and
    /// ToString prints it as that number.
    /// </summary>
    public enum _Container {
    }
    
    public enum _LogType {
    }
    
    public enum _StatType {
    }
    
    public enum _ItemType {
    }
}
