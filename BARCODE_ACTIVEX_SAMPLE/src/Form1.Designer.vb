Partial Class Form1

#Region " Windows Form Designer generated code "

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
    Me.txtCode = New System.Windows.Forms.TextBox
    Me.cmbCodeNames = New System.Windows.Forms.ComboBox
    Me.btnCopy = New System.Windows.Forms.Button
    Me.btnSave = New System.Windows.Forms.Button
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
    Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
    Me.AxcBarCode1 = New AxBARCODE_ACTIVEX.AxcBarCode
    Me.label1 = New System.Windows.Forms.Label
    CType(Me.AxcBarCode1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'txtCode
    '
    Me.txtCode.Location = New System.Drawing.Point(32, 40)
    Me.txtCode.Name = "txtCode"
    Me.txtCode.Size = New System.Drawing.Size(144, 20)
    Me.txtCode.TabIndex = 1
    Me.txtCode.Text = ""
    '
    'cmbCodeNames
    '
    Me.cmbCodeNames.Items.AddRange(New Object() {"Code 39", "Code 128", "Code 2/5", "Codabar"})
    Me.cmbCodeNames.Location = New System.Drawing.Point(184, 40)
    Me.cmbCodeNames.Name = "cmbCodeNames"
    Me.cmbCodeNames.Size = New System.Drawing.Size(88, 21)
    Me.cmbCodeNames.TabIndex = 2
    '
    'btnCopy
    '
    Me.btnCopy.Location = New System.Drawing.Point(280, 40)
    Me.btnCopy.Name = "btnCopy"
    Me.btnCopy.Size = New System.Drawing.Size(104, 24)
    Me.btnCopy.TabIndex = 3
    Me.btnCopy.Text = "Copy"
    '
    'btnSave
    '
    Me.btnSave.Location = New System.Drawing.Point(392, 40)
    Me.btnSave.Name = "btnSave"
    Me.btnSave.Size = New System.Drawing.Size(104, 24)
    Me.btnSave.TabIndex = 4
    Me.btnSave.Text = "Save To File"
    '
    'AxcBarCode1
    '
    Me.AxcBarCode1.Enabled = True
    Me.AxcBarCode1.Location = New System.Drawing.Point(16, 88)
    Me.AxcBarCode1.Name = "AxcBarCode1"
    Me.AxcBarCode1.OcxState = CType(resources.GetObject("AxcBarCode1.OcxState"), System.Windows.Forms.AxHost.State)
    Me.AxcBarCode1.Size = New System.Drawing.Size(495, 132)
    Me.AxcBarCode1.TabIndex = 6
    '
    'label1
    '
    Me.label1.Location = New System.Drawing.Point(32, 24)
    Me.label1.Name = "label1"
    Me.label1.Size = New System.Drawing.Size(176, 16)
    Me.label1.TabIndex = 11
    Me.label1.Text = "Type your code here:"
    '
    'Form1
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(528, 278)
    Me.Controls.Add(Me.label1)
    Me.Controls.Add(Me.AxcBarCode1)
    Me.Controls.Add(Me.btnSave)
    Me.Controls.Add(Me.btnCopy)
    Me.Controls.Add(Me.cmbCodeNames)
    Me.Controls.Add(Me.txtCode)
    Me.Name = "Form1"
    Me.Text = "BarCode ActiveX Sample"
    CType(Me.AxcBarCode1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

#End Region


  Friend WithEvents AxcBarCode1 As AxBARCODE_ACTIVEX.AxcBarCode
  Friend WithEvents txtCode As System.Windows.Forms.TextBox
  Friend WithEvents cmbCodeNames As System.Windows.Forms.ComboBox
  Friend WithEvents btnCopy As System.Windows.Forms.Button
  Friend WithEvents btnSave As System.Windows.Forms.Button
  Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
  Friend WithEvents label1 As System.Windows.Forms.Label

End Class
