namespace SocketMasterOCX
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Coclass interface of CSocketMasterClass: the default interface joined with its events.
    /// </summary>
    [Guid("16CC4633-2273-4997-9DC6-771BAA63ACAF")]
    [CoClass(typeof(CSocketMasterClass))]
    [ComImport()]
    public interface CSocketMaster : _CSocketMaster, __CSocketMaster_Event
    {
    }
    
    /// <summary>
    /// Managed event view of __CSocketMaster. CloseSck and Connect are also method names of the
    /// coclass, so those two events carry the suffix Event here, as the Ax wrapper names them.
    /// </summary>
    [ComEventInterface(typeof(__CSocketMaster), typeof(__CSocketMaster_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface __CSocketMaster_Event
    {
        event __CSocketMaster_CloseSckEventHandler CloseSckEvent;
        event __CSocketMaster_ConnectEventHandler ConnectEvent;
        event __CSocketMaster_ConnectionRequestEventHandler ConnectionRequest;
        event __CSocketMaster_DataArrivalEventHandler DataArrival;
        event __CSocketMaster_ErrorEventHandler Error;
        event __CSocketMaster_SendCompleteEventHandler SendComplete;
        event __CSocketMaster_SendProgressEventHandler SendProgress;
    }
    
    /// <summary>
    /// Coclass interface of SocketClass: the default interface joined with its events.
    /// </summary>
    [Guid("C4CC3EF7-C229-4414-B918-CBB748C54E51")]
    [CoClass(typeof(SocketClass))]
    [ComImport()]
    public interface Socket : _Socket, __Socket_Event
    {
    }
    
    /// <summary>
    /// Managed event view of __Socket; CloseSck and Connect are suffixed as in __CSocketMaster_Event.
    /// </summary>
    [ComEventInterface(typeof(__Socket), typeof(__Socket_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface __Socket_Event
    {
        event __Socket_CloseSckEventHandler CloseSckEvent;
        event __Socket_ConnectEventHandler ConnectEvent;
        event __Socket_ConnectionRequestEventHandler ConnectionRequest;
        event __Socket_DataArrivalEventHandler DataArrival;
        event __Socket_ErrorEventHandler Error;
        event __Socket_SendCompleteEventHandler SendComplete;
        event __Socket_SendProgressEventHandler SendProgress;
    }
}
