// Stand-in for the native barcode ActiveX control (CLSID 650d8b40-e18e-4eda-bf1c-c2fbe91788fa), which
// cannot be had off Windows: a Windows Forms control that implements _cBarCode and shows the barcode,
// written by ZXing.Net. Its licence check refuses every key. Compiled into Interop.BARCODE_ACTIVEX off
// Windows only, as no other compilation can implement _cBarCode.
namespace BARCODE_ACTIVEX
{
	using System;
	using System.Collections.Generic;
	using System.Drawing;
	using System.Drawing.Imaging;
	using System.Drawing.Printing;
	using System.Windows.Forms;
	using ZXing;

public class cBarCodeStandIn : PictureBox, _cBarCode
{
    // The status every Init answers: the licence check refuses, whatever the key.
    private const int NotLicensed = 0;
    private static readonly Dictionary<BarCodeFonts, BarcodeFormat> Formats = new Dictionary<BarCodeFonts, BarcodeFormat>
    {
        { BarCodeFonts.Code39, BarcodeFormat.CODE_39 }, { BarCodeFonts.Code128, BarcodeFormat.CODE_128 },
        { BarCodeFonts.Code2by5, BarcodeFormat.ITF }, { BarCodeFonts.Codabar, BarcodeFormat.CODABAR },
    };
    private BarCodeFonts codeName = BarCodeFonts.Code39;
    private string value = "";

    public cBarCodeStandIn()
    {
        this.Redraw();
    }

    public void _VtblGap7_482()
    {
    }

    public int Init(string sKey)
    {
        return NotLicensed;
    }

    public int DeInit()
    {
        Image picture = this.Image;
        this.Image = null;
        picture?.Dispose();
        return 0;
    }

    public void PrintPicture()
    {
        using (PrintDocument document = new PrintDocument())
        {
            document.PrintPage += (sender, e) => e.Graphics.DrawImage(this.Image, e.MarginBounds.Location);
            document.Print();
        }
    }

    public void save(string FileName)
    {
        this.Image.Save(FileName, ImageFormat.Bmp);
    }

    public void Copy()
    {
        // Mono's clipboard keeps the image it is given, and the picture is disposed when redrawn.
        Clipboard.SetImage((Image)this.Image.Clone());
    }

    public BarCodeFonts CodeName
    {
        get { return this.codeName; }
        set { this.codeName = value; this.Redraw(); }
    }

    public string Value
    {
        get { return this.value; }
        set { this.value = value; this.Redraw(); }
    }

    // ZXing's own picture is 24 bpp, which a Mono window does not show; it is drawn on a 32 bpp one.
    private void Redraw()
    {
        Bitmap picture = new Bitmap(this.Width, this.Height, PixelFormat.Format32bppArgb);
        using (Graphics graphics = Graphics.FromImage(picture))
        {
            graphics.Clear(Color.White);
            BarcodeFormat format;
            // No symbology (the combo's index is -1 once its text is edited) leaves the picture blank.
            if (Formats.TryGetValue(this.codeName, out format))
            {
                try
                {
                    BarcodeWriter writer = new BarcodeWriter { Format = format };
                    writer.Options.Width = picture.Width;
                    writer.Options.Height = picture.Height;
                    using (Bitmap code = writer.Write(this.value))
                    {
                        graphics.DrawImage(code, 0, 0);
                    }
                }
                catch (ArgumentException)
                {
                    // Empty, or not to be written in this symbology: the picture stays blank.
                }
            }
        }
        Image old = this.Image;
        this.Image = picture;
        old?.Dispose();
    }
}

}
