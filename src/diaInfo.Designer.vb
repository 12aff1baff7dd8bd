<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diaInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.btnFont = New System.Windows.Forms.Button
        Me.btnBackColor = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.numHrs = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.numMins = New System.Windows.Forms.NumericUpDown
        Me.numSecs = New System.Windows.Forms.NumericUpDown
        Me.btnTitle = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.lblDown = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numHrs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(129, 126)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowApply = True
        Me.FontDialog1.ShowColor = True
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(12, 12)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(75, 23)
        Me.btnFont.TabIndex = 1
        Me.btnFont.Text = "Font"
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'btnBackColor
        '
        Me.btnBackColor.Location = New System.Drawing.Point(12, 41)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(75, 23)
        Me.btnBackColor.TabIndex = 2
        Me.btnBackColor.Text = "Back Color"
        Me.btnBackColor.UseVisualStyleBackColor = True
        '
        'numHrs
        '
        Me.numHrs.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numHrs.Location = New System.Drawing.Point(93, 10)
        Me.numHrs.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numHrs.Name = "numHrs"
        Me.numHrs.Size = New System.Drawing.Size(42, 27)
        Me.numHrs.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(141, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = ":"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(215, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 25)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = ":"
        '
        'numMins
        '
        Me.numMins.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numMins.Location = New System.Drawing.Point(167, 10)
        Me.numMins.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numMins.Name = "numMins"
        Me.numMins.Size = New System.Drawing.Size(42, 27)
        Me.numMins.TabIndex = 5
        '
        'numSecs
        '
        Me.numSecs.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numSecs.Location = New System.Drawing.Point(241, 10)
        Me.numSecs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numSecs.Name = "numSecs"
        Me.numSecs.Size = New System.Drawing.Size(42, 27)
        Me.numSecs.TabIndex = 7
        '
        'btnTitle
        '
        Me.btnTitle.Location = New System.Drawing.Point(12, 70)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(75, 23)
        Me.btnTitle.TabIndex = 8
        Me.btnTitle.Text = "Title"
        Me.btnTitle.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(12, 99)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(75, 23)
        Me.btnDown.TabIndex = 9
        Me.btnDown.Text = "Count Up"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'lblDown
        '
        Me.lblDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDown.AutoSize = True
        Me.lblDown.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDown.Location = New System.Drawing.Point(116, 70)
        Me.lblDown.Name = "lblDown"
        Me.lblDown.Size = New System.Drawing.Size(156, 25)
        Me.lblDown.TabIndex = 10
        Me.lblDown.Text = "Counting Down"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(12, 128)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 11
        Me.btnClear.Text = "Clear Time"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'diaInfo
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(287, 167)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.lblDown)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnTitle)
        Me.Controls.Add(Me.numSecs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.numMins)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numHrs)
        Me.Controls.Add(Me.btnBackColor)
        Me.Controls.Add(Me.btnFont)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "diaInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Timer Information"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.numHrs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSecs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents btnBackColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents numHrs As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numMins As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSecs As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnTitle As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents lblDown As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button

End Class
