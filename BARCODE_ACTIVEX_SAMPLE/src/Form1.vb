' A Windows Forms sample that drives a barcode ActiveX control. It initializes the control on
' load, releases it on close, and redraws the barcode whenever the text or the chosen symbology
' changes. Copy and Save buttons hand the image on.
Option Strict On

Public Class Form1
Inherits System.Windows.Forms.Form

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub


  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Init runs first because setting SelectedIndex next raises SelectedIndexChanged, which
    ' already pushes values into the control.
    AxcBarCode1.Init("Trial Mode.")
    cmbCodeNames.SelectedIndex = 0

  End Sub


  Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    AxcBarCode1.DeInit()
  End Sub


  Private Function CodeChange() As Object
    ' The combo index is cast straight to the enum, so the list order must match the enum's
    ' numbering.
    AxcBarCode1.CodeName = CType(cmbCodeNames.SelectedIndex, BARCODE_ACTIVEX.BarCodeFonts)
    AxcBarCode1.Value = txtCode.Text

  End Function


  Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
    CodeChange()
  End Sub

  Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
    AxcBarCode1.Copy()
  End Sub

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    ' Any error from the dialog or the save jumps to the label and ends the handler without a
    ' message.
    On Error GoTo errorHanler_btnSave
    SaveFileDialog1.Filter = "Bitmaps|*.bmp"
    SaveFileDialog1.FileName = ""
    If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
      AxcBarCode1.save(SaveFileDialog1.FileName)
    End If
errorHanler_btnSave:
  End Sub

  Private Sub cmbCodeNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCodeNames.SelectedIndexChanged
    CodeChange()

  End Sub
End Class
