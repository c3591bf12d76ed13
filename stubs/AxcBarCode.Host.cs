// Stand-in for Windows' ActiveX hosting, which Mono's AxHost does not do. Compiled into
// AxInterop.BARCODE_ACTIVEX off Windows only: when AxcBarCode gets its parent, the native control's
// stand-in takes its place in the form and is handed to ocx, as AttachInterfaces does on Windows.
namespace AxBARCODE_ACTIVEX
{
	public partial class AxcBarCode
	{
		protected override void OnParentChanged(System.EventArgs e)
		{
			base.OnParentChanged(e);
			if(this.Parent != null && this.ocx == null)
			{
				BARCODE_ACTIVEX.cBarCodeStandIn control = new BARCODE_ACTIVEX.cBarCodeStandIn();
				control.Bounds = this.Bounds;
				this.Parent.Controls.Add(control);
				this.ocx = control;
			}
		}

		// The stand-in owns the window; Mono's AxHost refuses to create one.
		protected override void CreateHandle()
		{
		}

		// Mono's AxHost throws here, which it runs for every key typed while a button has the focus.
		protected override bool ProcessMnemonic(char charCode)
		{
			return false;
		}
	}
}
