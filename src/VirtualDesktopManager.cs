using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wrapper class to make it easier to work with
/// the COM-visible VirtualDesktopManager class.
/// </summary>
public class VirtualDesktopManager
{
    /// <summary>
    /// Holds the VirtualDesktopManager we are working with.
    /// </summary>
    public static readonly IVirtualDesktopManager DesktopManager;

    /// <summary>
    /// Static constructor which uses COM interop to bind
    /// to the underlying COM VirtualDesktopManager.
    /// </summary>
    static VirtualDesktopManager()
    {
        // Binding fails here if the CLSID is not registered, and the static constructor then
        // throws a TypeInitializationException on first use of this class.
        Type serviceType = Type.GetTypeFromCLSID(new Guid("aa509086-5ca9-4c25-8f95-589d3c07b48a"));
        object serviceObject = Activator.CreateInstance(serviceType);
        // The cast is valid only when the COM object implements IVirtualDesktopManager.
        DesktopManager = (IVirtualDesktopManager)serviceObject;
    }
}
