namespace BARCODE_ACTIVEX
{
	using System.Runtime.InteropServices;

internal sealed partial class __cBarCode_EventProvider
{
    /// <summary>
    /// Lets go of what Init took: every sink helper's cookie is unadvised and the connection point
    /// is released.
    /// </summary>
    public void Finalize()
    {
        if (this.m_ConnectionPoint == null)
        {
            return;
        }
        foreach (__cBarCode_SinkHelper helper in this.m_aEventSinkHelpers)
        {
            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
        }
        Marshal.ReleaseComObject(this.m_ConnectionPoint);
        this.m_ConnectionPoint = null;
        this.m_aEventSinkHelpers = null;
    }
}

}
