/*
 * Declares the managed view of an ActiveX barcode control, so .NET code can create it, set its
 * symbology and value, and ask it to print, save or copy its picture. Calls go through the
 * _cBarCode interface, which cBarCodeClass implements with extern members that the runtime
 * forwards to the COM object. cBarCode ties the two together so the control can be created with
 * new. The event side is the empty __cBarCode interface with its provider and sink helper; the
 * provider's Init finds the connection point and starts an empty list of sinks.
 */
namespace BARCODE_ACTIVEX
{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


[ComImport, Guid("223B4FF3-2984-4960-834F-2C606BB14EDF"), TypeLibType(4304)]
public interface _cBarCode
{
    /// <summary>
    /// The gap member reserves the vtable slots ahead of Init so each later member lands on its
    /// matching native slot; removing or reordering members would call the wrong native function.
    /// </summary>
    [SpecialName]
    void _VtblGap7_482();
    /// <summary>
    /// sKey may be omitted; the int returned is the control's own result and is passed back
    /// unchanged.
    /// </summary>
    [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
    int Init([In, MarshalAs(UnmanagedType.BStr), Optional] string sKey);
    [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
    int DeInit();
    [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)]
    void PrintPicture();
    [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall)]
    void save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)]
    void Copy();
    /// <summary>
    /// Property reads and writes are dispatched by these DispIds, so they must match the control's
    /// type library.
    /// </summary>
    [DispId(1745027080)]
    BarCodeFonts CodeName { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
    [DispId(1745027079)]
    string Value { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
}

/// <summary>
/// The control's event interface; the control raises no events, so it has no members.
/// </summary>
[ComImport, Guid("2BA7430A-2D12-4EEB-8277-9C9A3F17D88E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(4240)]
public interface __cBarCode
{
}

/// <summary>
/// ComEventInterface pairs this managed event interface with the COM source interface and the
/// provider class that handles subscriptions; ComVisible(false) keeps it out of COM.
/// </summary>
[ComVisible(false), ComEventInterface(typeof(__cBarCode), typeof(__cBarCode_EventProvider)), TypeLibType(16)]
public interface __cBarCode_Event
{
}

/// <summary>
/// Because of CoClass, new cBarCode() creates a cBarCodeClass instance and returns it through this
/// interface.
/// </summary>
[ComImport, Guid("223B4FF3-2984-4960-834F-2C606BB14EDF"), CoClass(typeof(cBarCodeClass))]
public interface cBarCode : _cBarCode, __cBarCode_Event
{
}

[Guid("803473F4-1E01-4435-84C0-D6BB0C74D84B")]
public enum BarCodeFonts
{
    // Fields
    Code128 = 1, 
    Code2by5 = 2, 
    Codabar = 3, 
    /// <summary>
    /// Code39 is declared last but holds 0, the default value of a BarCodeFonts field; the control
    /// receives the numeric values, so they matter and the order does not.
    /// </summary>
    Code39 = 0
}

[ClassInterface(ClassInterfaceType.None)]
public sealed class __cBarCode_SinkHelper : __cBarCode
{
    // Fields
    public int m_dwCookie;

    // Methods
    internal __cBarCode_SinkHelper()
    {
        // The cookie holds the value a connection point's Advise returns and Unadvise later takes;
        // it starts at zero.
        this.m_dwCookie = 0;
    }
}

internal sealed partial class __cBarCode_EventProvider : __cBarCode_Event, IDisposable
{
    // Fields
    private ArrayList m_aEventSinkHelpers;
    private UCOMIConnectionPoint m_ConnectionPoint;
    private UCOMIConnectionPointContainer m_ConnectionPointContainer;

    // Methods
    public __cBarCode_EventProvider(object RCWinstance)
    {
        // The cast throws InvalidCastException if the object passed in does not support connection
        // points.
        this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer) RCWinstance;
    }

    public void Dispose()
    {
        this.Finalize();
        GC.SuppressFinalize(this);
    }

    private void Init()
    {
        UCOMIConnectionPoint point = null;
        // The connection point is looked up by the ID of the component's event interface.
        Guid riid = typeof(__cBarCode).GUID;
        this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out point);
        this.m_ConnectionPoint = point;
        this.m_aEventSinkHelpers = new ArrayList();
    }
}

/// <summary>
/// The double null at the end of the ComSourceInterfaces string terminates its list of source
/// interface names.
/// </summary>
[ComImport, ClassInterface(ClassInterfaceType.None), Guid("650D8B40-E18E-4EDA-BF1C-C2FBE91788FA"), TypeLibType(32), ComSourceInterfaces("BARCODE_ACTIVEX.__cBarCode" + "\x0000\x0000")]
public class cBarCodeClass : _cBarCode, cBarCode, __cBarCode_Event
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void _VtblGap7_482();
    [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int Init([In, MarshalAs(UnmanagedType.BStr), Optional] string sKey);
    [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int DeInit();
    [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PrintPicture();
    [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Copy();
    [DispId(1745027080)]
    public virtual extern BarCodeFonts CodeName { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
    [DispId(1745027079)]
    public virtual extern string Value { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
}

}
