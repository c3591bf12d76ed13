/*
 * Wraps a native barcode ActiveX control in a Windows Forms AxHost, so .NET code can set its
 * symbology and value and call its copy, save, print and init methods. AttachInterfaces stores the
 * COM object in ocx. Every public property and method throws InvalidActiveXStateException while
 * ocx is null, and otherwise forwards the call to it. CreateSink connects a sink object to the
 * control's event interface and keeps a cookie that DetachSink later uses to disconnect it.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace AxBARCODE_ACTIVEX
{
	/// <summary>
	/// Wrapper class for the .NET control that exposes all the methods of the native ActiveX control.
	/// </summary>
	[DesignTimeVisibleAttribute(true), System.Windows.Forms.AxHost.Clsid("{650d8b40-e18e-4eda-bf1c-c2fbe91788fa}")]
	public partial class AxcBarCode : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Set only by AttachInterfaces, and null until the native control has been created, which
		/// is the state every null check guards against.
		/// </summary>
		private BARCODE_ACTIVEX._cBarCode ocx;
		private AxcBarCodeEventMulticaster eventMulticaster;
		/// <summary>
		/// Produced by CreateSink when the sink is connected; DetachSink calls Disconnect on it to
		/// undo that connection.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// The GUID passed to the base constructor is the same one given in the Clsid attribute;
		/// AxHost uses it to create the native control.
		/// </summary>
		public AxcBarCode() : base("650d8b40-e18e-4eda-bf1c-c2fbe91788fa")
		{
		}

		[DispIdAttribute(1745027080), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual BARCODE_ACTIVEX.BarCodeFonts CodeName
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CodeName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CodeName;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CodeName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CodeName = value;
			}
		}

		[DispIdAttribute(1745027079), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string Value
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Value", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Value;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Value", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Value = value;
			}
		}

		public virtual void Copy()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Copy", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Copy();
		}

		public virtual void save(string fileName)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("save", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.save(fileName);
		}

		public virtual void PrintPicture()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintPicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.PrintPicture();
		}

		public virtual int DeInit()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeInit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.DeInit();
		}

		public virtual int Init()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Init", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Passing Missing.Value by reflection makes the COM call treat the optional key
			// argument as omitted, rather than receiving an empty or null string.
			object[] p = new object[1]{System.Reflection.Missing.Value};
			System.Reflection.MethodInfo m = typeof(BARCODE_ACTIVEX._cBarCode).GetMethod("Init");
			return (int)m.Invoke(this.ocx, p);
		}

		public virtual int Init(string sKey)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Init", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.Init(sKey);
		}

		// Create the eventMulticaster object and call ConnectionPointCookie to attach event handlers to the native ActiveX control.

		protected override void CreateSink() 
		{
			try 
			{
				this.eventMulticaster = new AxcBarCodeEventMulticaster(this);
				// The typeof argument names the event interface that the multicaster implements,
				// so the native control's events are routed to that object.
				this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(BARCODE_ACTIVEX.__cBarCode));
			}
			catch(System.Exception ex) 
			{
			}
		}

		// Disconnect the eventmulticaster object and the native ActiveX control.
		protected override void DetachSink() 
		{
			try 
			{
				this.cookie.Disconnect();
			}
			catch(System.Exception ex) 
			{
			}
		}

		// Expose the ocx to the programmer
		protected override void AttachInterfaces() 
		{
			try 
			{
				// GetOcx returns the underlying COM object; casting it to _cBarCode is what makes
				// ocx non-null for the wrapper members above.
				this.ocx = (BARCODE_ACTIVEX._cBarCode)this.GetOcx();
			}
			catch(System.Exception ex) 
			{
			}
		}
	}

	/// <summary>
	/// Implements the control's event interface, so CreateSink can register an instance of it as
	/// the event sink through ConnectionPointCookie.
	/// </summary>
	public class AxcBarCodeEventMulticaster : BARCODE_ACTIVEX.__cBarCode
	{
		private AxcBarCode parent;

		public AxcBarCodeEventMulticaster(AxcBarCode parent)
		{
			this.parent = parent;
		}
	}
}
