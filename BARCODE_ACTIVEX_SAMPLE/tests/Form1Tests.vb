' The jobs of the sample, run through Form1 as the program runs it, under Xvfb.
Public Class Form1Tests

  ' Opens the window as the program does, so that Form1_Load runs.
  Private Shared Function OpenForm() As Form1
    Dim form As New Form1()
    form.Show()
    ' Show only queues the window messages; DoEvents processes them before the form is handed to
    ' the test.
    Application.DoEvents()
    Return form
  End Function

  <Fact>
  Public Sub TypingACodeDrawsItInTheChosenSymbology()
    Dim form As Form1 = OpenForm()
    ' The assertion below expects index 1 to produce a Code 128 symbol.
    form.cmbCodeNames.SelectedIndex = 1
    form.txtCode.Text = "HELLO-42"
    ' The control writes over the temporary file, and the decoder then reads back what was
    ' actually drawn.
    Dim file As String = Path.GetTempFileName()
    form.AxcBarCode1.save(file)
    form.Close()
    Using picture As New Bitmap(file)
      Dim result As Result = New BarcodeReader().Decode(picture)
      Assert.Equal("HELLO-42", result.Text)
      Assert.Equal(BarcodeFormat.CODE_128, result.BarcodeFormat)
    End Using
  End Sub

  <Fact>
  Public Sub CopyPutsThePictureOnTheClipboard()
    Dim form As Form1 = OpenForm()
    form.txtCode.Text = "HELLO-42"
    ' Clearing first means ContainsImage can only be true because of the copy.
    Clipboard.Clear()
    form.btnCopy.PerformClick()
    form.Close()
    Assert.True(Clipboard.ContainsImage())
  End Sub

  <Fact>
  Public Sub ClosingTheWindowRunsDeInit()
    Dim form As Form1 = OpenForm()
    Dim failure As Exception = Nothing
    ' Any exception sent to Application.ThreadException while the form closes is kept here for the
    ' assertion.
    Dim handler As System.Threading.ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
    AddHandler Application.ThreadException, handler
    form.Close()
    RemoveHandler Application.ThreadException, handler
    Assert.Null(failure)
  End Sub

  <Fact>
  Public Sub InitWithoutKeyAnswersAsInitWithKey()
    Dim form As Form1 = OpenForm()
    ' Only the two return values are compared, whatever they mean.
    Dim withKey As Integer = form.AxcBarCode1.Init("Trial Mode.")
    Dim withoutKey As Integer = form.AxcBarCode1.Init()
    form.Close()
    Assert.Equal(withKey, withoutKey)
  End Sub

  <Fact>
  Public Sub PrintPictureLeavesAPdfOfThePrinterStandIn()
    Dim folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    ' Starting one second early still counts a PDF whose coarse timestamp rounds down.
    Dim started As Date = Date.Now.AddSeconds(-1)
    Dim form As Form1 = OpenForm()
    form.txtCode.Text = "HELLO-42"
    form.AxcBarCode1.PrintPicture()
    form.Close()
    Dim printed As Boolean = False
    ' The PDF may appear after PrintPicture returns, so this polls 60 times at 500 ms, about 30
    ' seconds.
    For tries As Integer = 1 To 60
      printed = Directory.Exists(folder) AndAlso Directory.GetFiles(folder, "*.pdf").Any(Function(f) File.GetLastWriteTime(f) >= started)
      If printed Then Exit For
      Threading.Thread.Sleep(500)
    Next
    Assert.True(printed)
  End Sub

  <Fact>
  Public Sub EveryMemberNeedsAnAttachedControl()
    ' The control is never placed on a form, so AxHost rejects both property reads and method
    ' calls.
    Dim control As New AxBARCODE_ACTIVEX.AxcBarCode()
    Assert.Throws(Of AxHost.InvalidActiveXStateException)(Function() control.Value)
    Assert.Throws(Of AxHost.InvalidActiveXStateException)(Function() control.Init())
  End Sub
End Class
