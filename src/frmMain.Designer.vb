<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ofdInput = New System.Windows.Forms.OpenFileDialog()
        Me.tosMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMakeSingleCounter = New System.Windows.Forms.ToolStripButton()
        Me.gpbSize = New System.Windows.Forms.GroupBox()
        Me.radCustom = New System.Windows.Forms.RadioButton()
        Me.rad25mm = New System.Windows.Forms.RadioButton()
        Me.rad20mm = New System.Windows.Forms.RadioButton()
        Me.gpbNumber = New System.Windows.Forms.GroupBox()
        Me.radRank10 = New System.Windows.Forms.RadioButton()
        Me.radRank5 = New System.Windows.Forms.RadioButton()
        Me.radRankSingle = New System.Windows.Forms.RadioButton()
        Me.chk40KBase = New System.Windows.Forms.CheckBox()
        Me.chkGreyscale = New System.Windows.Forms.CheckBox()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.tosMain.SuspendLayout()
        Me.gpbSize.SuspendLayout()
        Me.gpbNumber.SuspendLayout()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ofdInput
        '
        Me.ofdInput.DefaultExt = "png"
        Me.ofdInput.Filter = "Image files|*.png;*.bmp;*.gif;*.tif;*.jpg;*.jpeg;"
        '
        'tosMain
        '
        Me.tosMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpen, Me.tsbPaste, Me.ToolStripSeparator1, Me.tsbMakeSingleCounter})
        Me.tosMain.Location = New System.Drawing.Point(0, 0)
        Me.tosMain.Name = "tosMain"
        Me.tosMain.Size = New System.Drawing.Size(372, 25)
        Me.tosMain.TabIndex = 0
        Me.tosMain.Text = "ToolStrip1"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpen.Image = Global.CounterMaker.My.Resources.Resources.fileopen
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbOpen.Text = "Open"
        Me.tsbOpen.ToolTipText = "Open image file"
        '
        'tsbPaste
        '
        Me.tsbPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPaste.Image = Global.CounterMaker.My.Resources.Resources.editpaste
        Me.tsbPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPaste.Name = "tsbPaste"
        Me.tsbPaste.Size = New System.Drawing.Size(23, 22)
        Me.tsbPaste.Text = "Paste"
        Me.tsbPaste.ToolTipText = "Paste from clipboard"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbMakeSingleCounter
        '
        Me.tsbMakeSingleCounter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMakeSingleCounter.Image = Global.CounterMaker.My.Resources.Resources.personal
        Me.tsbMakeSingleCounter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMakeSingleCounter.Name = "tsbMakeSingleCounter"
        Me.tsbMakeSingleCounter.Size = New System.Drawing.Size(23, 22)
        Me.tsbMakeSingleCounter.Text = "Make counter(s)"
        '
        'gpbSize
        '
        Me.gpbSize.Controls.Add(Me.radCustom)
        Me.gpbSize.Controls.Add(Me.rad25mm)
        Me.gpbSize.Controls.Add(Me.rad20mm)
        Me.gpbSize.Location = New System.Drawing.Point(149, 28)
        Me.gpbSize.Name = "gpbSize"
        Me.gpbSize.Size = New System.Drawing.Size(123, 94)
        Me.gpbSize.TabIndex = 2
        Me.gpbSize.TabStop = False
        Me.gpbSize.Text = "Size"
        '
        'radCustom
        '
        Me.radCustom.AutoSize = True
        Me.radCustom.Location = New System.Drawing.Point(13, 65)
        Me.radCustom.Name = "radCustom"
        Me.radCustom.Size = New System.Drawing.Size(60, 17)
        Me.radCustom.TabIndex = 5
        Me.radCustom.Text = "Custom"
        Me.radCustom.UseVisualStyleBackColor = True
        '
        'rad25mm
        '
        Me.rad25mm.AutoSize = True
        Me.rad25mm.Location = New System.Drawing.Point(13, 42)
        Me.rad25mm.Name = "rad25mm"
        Me.rad25mm.Size = New System.Drawing.Size(53, 17)
        Me.rad25mm.TabIndex = 4
        Me.rad25mm.Text = "25mm"
        Me.rad25mm.UseVisualStyleBackColor = True
        '
        'rad20mm
        '
        Me.rad20mm.AutoSize = True
        Me.rad20mm.Checked = True
        Me.rad20mm.Location = New System.Drawing.Point(13, 19)
        Me.rad20mm.Name = "rad20mm"
        Me.rad20mm.Size = New System.Drawing.Size(53, 17)
        Me.rad20mm.TabIndex = 1
        Me.rad20mm.TabStop = True
        Me.rad20mm.Text = "20mm"
        Me.rad20mm.UseVisualStyleBackColor = True
        '
        'gpbNumber
        '
        Me.gpbNumber.Controls.Add(Me.radRank10)
        Me.gpbNumber.Controls.Add(Me.radRank5)
        Me.gpbNumber.Controls.Add(Me.radRankSingle)
        Me.gpbNumber.Location = New System.Drawing.Point(149, 150)
        Me.gpbNumber.Name = "gpbNumber"
        Me.gpbNumber.Size = New System.Drawing.Size(123, 113)
        Me.gpbNumber.TabIndex = 3
        Me.gpbNumber.TabStop = False
        Me.gpbNumber.Text = "Rank size"
        '
        'radRank10
        '
        Me.radRank10.AutoSize = True
        Me.radRank10.Location = New System.Drawing.Point(13, 73)
        Me.radRank10.Name = "radRank10"
        Me.radRank10.Size = New System.Drawing.Size(78, 17)
        Me.radRank10.TabIndex = 2
        Me.radRank10.Text = "Rank of 10"
        Me.radRank10.UseVisualStyleBackColor = True
        '
        'radRank5
        '
        Me.radRank5.AutoSize = True
        Me.radRank5.Location = New System.Drawing.Point(13, 50)
        Me.radRank5.Name = "radRank5"
        Me.radRank5.Size = New System.Drawing.Size(72, 17)
        Me.radRank5.TabIndex = 1
        Me.radRank5.Text = "Rank of 5"
        Me.radRank5.UseVisualStyleBackColor = True
        '
        'radRankSingle
        '
        Me.radRankSingle.AutoSize = True
        Me.radRankSingle.Checked = True
        Me.radRankSingle.Location = New System.Drawing.Point(13, 27)
        Me.radRankSingle.Name = "radRankSingle"
        Me.radRankSingle.Size = New System.Drawing.Size(93, 17)
        Me.radRankSingle.TabIndex = 0
        Me.radRankSingle.TabStop = True
        Me.radRankSingle.Text = "Single counter"
        Me.radRankSingle.UseVisualStyleBackColor = True
        '
        'chk40KBase
        '
        Me.chk40KBase.AutoSize = True
        Me.chk40KBase.Location = New System.Drawing.Point(162, 269)
        Me.chk40KBase.Name = "chk40KBase"
        Me.chk40KBase.Size = New System.Drawing.Size(170, 17)
        Me.chk40KBase.TabIndex = 4
        Me.chk40KBase.Text = """Space"" base instead of grass"
        Me.chk40KBase.UseVisualStyleBackColor = True
        '
        'chkGreyscale
        '
        Me.chkGreyscale.AutoSize = True
        Me.chkGreyscale.Checked = True
        Me.chkGreyscale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGreyscale.Location = New System.Drawing.Point(162, 292)
        Me.chkGreyscale.Name = "chkGreyscale"
        Me.chkGreyscale.Size = New System.Drawing.Size(154, 17)
        Me.chkGreyscale.TabIndex = 5
        Me.chkGreyscale.Text = "Make back of counter grey"
        Me.chkGreyscale.UseVisualStyleBackColor = True
        '
        'picMain
        '
        Me.picMain.Location = New System.Drawing.Point(12, 47)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(124, 157)
        Me.picMain.TabIndex = 1
        Me.picMain.TabStop = False
        '
        'lblImage
        '
        Me.lblImage.AutoSize = True
        Me.lblImage.Location = New System.Drawing.Point(12, 28)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(90, 13)
        Me.lblImage.TabIndex = 6
        Me.lblImage.Text = "Image for counter"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 347)
        Me.Controls.Add(Me.lblImage)
        Me.Controls.Add(Me.chkGreyscale)
        Me.Controls.Add(Me.chk40KBase)
        Me.Controls.Add(Me.gpbNumber)
        Me.Controls.Add(Me.gpbSize)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.tosMain)
        Me.Name = "frmMain"
        Me.Text = "Counter Maker"
        Me.tosMain.ResumeLayout(False)
        Me.tosMain.PerformLayout()
        Me.gpbSize.ResumeLayout(False)
        Me.gpbSize.PerformLayout()
        Me.gpbNumber.ResumeLayout(False)
        Me.gpbNumber.PerformLayout()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ofdInput As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tosMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents tsbMakeSingleCounter As System.Windows.Forms.ToolStripButton
    Friend WithEvents gpbSize As System.Windows.Forms.GroupBox
    Friend WithEvents radCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rad25mm As System.Windows.Forms.RadioButton
    Friend WithEvents rad20mm As System.Windows.Forms.RadioButton
    Friend WithEvents gpbNumber As System.Windows.Forms.GroupBox
    Friend WithEvents radRank5 As System.Windows.Forms.RadioButton
    Friend WithEvents radRankSingle As System.Windows.Forms.RadioButton
    Friend WithEvents chk40KBase As System.Windows.Forms.CheckBox
    Friend WithEvents chkGreyscale As System.Windows.Forms.CheckBox
    Friend WithEvents radRank10 As System.Windows.Forms.RadioButton
    Friend WithEvents tsbPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblImage As System.Windows.Forms.Label

End Class
