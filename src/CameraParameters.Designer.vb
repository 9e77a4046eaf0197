<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraParameters
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.ComboBoxResolutionMain = New System.Windows.Forms.ComboBox
        Me.TextBoxCameraName = New System.Windows.Forms.TextBox
        Me.LabelChannelNumber = New System.Windows.Forms.Label
        Me.ComboBoxFrameRateMain = New System.Windows.Forms.ComboBox
        Me.LabelStoragePerDay = New System.Windows.Forms.Label
        Me.NumericUpDownMotion = New System.Windows.Forms.NumericUpDown
        Me.LabelBitRateSubStream = New System.Windows.Forms.Label
        Me.ComboBoxResolutionSubStream = New System.Windows.Forms.ComboBox
        Me.ComboBoxFrameRateSubStream = New System.Windows.Forms.ComboBox
        Me.CheckBoxSubStream = New System.Windows.Forms.CheckBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.NumericUpDownBitRateMain = New System.Windows.Forms.NumericUpDown
        CType(Me.NumericUpDownMotion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownBitRateMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClear
        '
        Me.ButtonClear.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonClear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClear.ForeColor = System.Drawing.Color.Red
        Me.ButtonClear.Location = New System.Drawing.Point(882, 2)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(20, 20)
        Me.ButtonClear.TabIndex = 530
        Me.ButtonClear.Text = "X"
        Me.ButtonClear.UseVisualStyleBackColor = False
        '
        'ComboBoxResolutionMain
        '
        Me.ComboBoxResolutionMain.BackColor = System.Drawing.Color.Black
        Me.ComboBoxResolutionMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxResolutionMain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxResolutionMain.ForeColor = System.Drawing.Color.White
        Me.ComboBoxResolutionMain.FormattingEnabled = True
        Me.ComboBoxResolutionMain.Items.AddRange(New Object() {"2560×1920", "QXGA(2048×1536)", "1080P(1920×1080)", "UXGA(1600×1200)", "1600×912", "SXGA(1280x1024)", "1280x800", "960P(1280×960)", "HD720P", "720P(1280×720)", "XGA(1024x768)", "VGA(640×480)", "D1(720x576)", "4CIF(704×576)", "DCIF(528x284)", "2CIF(704×288)", "1/2VGA(480x320)", "CIF(352×288)", "QVGA(320x240)", "QCIF(176×144)", " "})
        Me.ComboBoxResolutionMain.Location = New System.Drawing.Point(149, 1)
        Me.ComboBoxResolutionMain.Name = "ComboBoxResolutionMain"
        Me.ComboBoxResolutionMain.Size = New System.Drawing.Size(117, 22)
        Me.ComboBoxResolutionMain.TabIndex = 524
        '
        'TextBoxCameraName
        '
        Me.TextBoxCameraName.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxCameraName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCameraName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCameraName.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCameraName.Location = New System.Drawing.Point(81, 2)
        Me.TextBoxCameraName.Name = "TextBoxCameraName"
        Me.TextBoxCameraName.Size = New System.Drawing.Size(68, 20)
        Me.TextBoxCameraName.TabIndex = 523
        Me.TextBoxCameraName.Text = "Camera 1"
        '
        'LabelChannelNumber
        '
        Me.LabelChannelNumber.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChannelNumber.ForeColor = System.Drawing.Color.White
        Me.LabelChannelNumber.Location = New System.Drawing.Point(4, 5)
        Me.LabelChannelNumber.Name = "LabelChannelNumber"
        Me.LabelChannelNumber.Size = New System.Drawing.Size(71, 18)
        Me.LabelChannelNumber.TabIndex = 522
        Me.LabelChannelNumber.Text = "Channel 1"
        '
        'ComboBoxFrameRateMain
        '
        Me.ComboBoxFrameRateMain.BackColor = System.Drawing.Color.Black
        Me.ComboBoxFrameRateMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFrameRateMain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxFrameRateMain.ForeColor = System.Drawing.Color.White
        Me.ComboBoxFrameRateMain.FormattingEnabled = True
        Me.ComboBoxFrameRateMain.Items.AddRange(New Object() {"25/30", "24", "23", "22", "20", "18", "16", "15", "13", "12", "10", "9", "8", "7.5", "7", "6", "5", "4", "3.5", "3", "2", "1", " "})
        Me.ComboBoxFrameRateMain.Location = New System.Drawing.Point(266, 1)
        Me.ComboBoxFrameRateMain.Name = "ComboBoxFrameRateMain"
        Me.ComboBoxFrameRateMain.Size = New System.Drawing.Size(53, 22)
        Me.ComboBoxFrameRateMain.TabIndex = 525
        '
        'LabelStoragePerDay
        '
        Me.LabelStoragePerDay.ForeColor = System.Drawing.Color.White
        Me.LabelStoragePerDay.Location = New System.Drawing.Point(814, 3)
        Me.LabelStoragePerDay.Name = "LabelStoragePerDay"
        Me.LabelStoragePerDay.Size = New System.Drawing.Size(63, 19)
        Me.LabelStoragePerDay.TabIndex = 531
        Me.LabelStoragePerDay.Text = "<GBytes>"
        Me.LabelStoragePerDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumericUpDownMotion
        '
        Me.NumericUpDownMotion.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownMotion.Location = New System.Drawing.Point(403, 2)
        Me.NumericUpDownMotion.Name = "NumericUpDownMotion"
        Me.NumericUpDownMotion.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDownMotion.TabIndex = 532
        Me.NumericUpDownMotion.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelBitRateSubStream
        '
        Me.LabelBitRateSubStream.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelBitRateSubStream.Location = New System.Drawing.Point(750, 2)
        Me.LabelBitRateSubStream.Name = "LabelBitRateSubStream"
        Me.LabelBitRateSubStream.Size = New System.Drawing.Size(49, 19)
        Me.LabelBitRateSubStream.TabIndex = 537
        Me.LabelBitRateSubStream.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxResolutionSubStream
        '
        Me.ComboBoxResolutionSubStream.BackColor = System.Drawing.Color.Black
        Me.ComboBoxResolutionSubStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxResolutionSubStream.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxResolutionSubStream.ForeColor = System.Drawing.Color.White
        Me.ComboBoxResolutionSubStream.FormattingEnabled = True
        Me.ComboBoxResolutionSubStream.Items.AddRange(New Object() {"4CIF(704×576)", "CIF(352×288)", " "})
        Me.ComboBoxResolutionSubStream.Location = New System.Drawing.Point(595, 1)
        Me.ComboBoxResolutionSubStream.Name = "ComboBoxResolutionSubStream"
        Me.ComboBoxResolutionSubStream.Size = New System.Drawing.Size(99, 22)
        Me.ComboBoxResolutionSubStream.TabIndex = 535
        '
        'ComboBoxFrameRateSubStream
        '
        Me.ComboBoxFrameRateSubStream.BackColor = System.Drawing.Color.Black
        Me.ComboBoxFrameRateSubStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFrameRateSubStream.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxFrameRateSubStream.ForeColor = System.Drawing.Color.White
        Me.ComboBoxFrameRateSubStream.FormattingEnabled = True
        Me.ComboBoxFrameRateSubStream.Items.AddRange(New Object() {"25/30", "24", "23", "22", "20", "18", "16", "15", "13", "12", "10", "9", "8", "7.5", "7", "6", "5", "4", "3.5", "3", "2", "1", " "})
        Me.ComboBoxFrameRateSubStream.Location = New System.Drawing.Point(694, 1)
        Me.ComboBoxFrameRateSubStream.Name = "ComboBoxFrameRateSubStream"
        Me.ComboBoxFrameRateSubStream.Size = New System.Drawing.Size(55, 22)
        Me.ComboBoxFrameRateSubStream.TabIndex = 536
        '
        'CheckBoxSubStream
        '
        Me.CheckBoxSubStream.AutoSize = True
        Me.CheckBoxSubStream.ForeColor = System.Drawing.Color.White
        Me.CheckBoxSubStream.Location = New System.Drawing.Point(468, 3)
        Me.CheckBoxSubStream.Name = "CheckBoxSubStream"
        Me.CheckBoxSubStream.Size = New System.Drawing.Size(116, 17)
        Me.CheckBoxSubStream.TabIndex = 538
        Me.CheckBoxSubStream.Text = "Include SubStream"
        Me.CheckBoxSubStream.UseVisualStyleBackColor = True
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'NumericUpDownBitRateMain
        '
        Me.NumericUpDownBitRateMain.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownBitRateMain.Location = New System.Drawing.Point(319, 2)
        Me.NumericUpDownBitRateMain.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDownBitRateMain.Name = "NumericUpDownBitRateMain"
        Me.NumericUpDownBitRateMain.Size = New System.Drawing.Size(58, 20)
        Me.NumericUpDownBitRateMain.TabIndex = 539
        '
        'CameraParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.NumericUpDownBitRateMain)
        Me.Controls.Add(Me.CheckBoxSubStream)
        Me.Controls.Add(Me.LabelBitRateSubStream)
        Me.Controls.Add(Me.ComboBoxResolutionSubStream)
        Me.Controls.Add(Me.ComboBoxFrameRateSubStream)
        Me.Controls.Add(Me.NumericUpDownMotion)
        Me.Controls.Add(Me.LabelStoragePerDay)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ComboBoxResolutionMain)
        Me.Controls.Add(Me.TextBoxCameraName)
        Me.Controls.Add(Me.LabelChannelNumber)
        Me.Controls.Add(Me.ComboBoxFrameRateMain)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraParameters"
        Me.Size = New System.Drawing.Size(923, 74)
        CType(Me.NumericUpDownMotion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownBitRateMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ComboBoxResolutionMain As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxCameraName As System.Windows.Forms.TextBox
    Friend WithEvents LabelChannelNumber As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFrameRateMain As System.Windows.Forms.ComboBox
    Friend WithEvents LabelStoragePerDay As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMotion As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelBitRateSubStream As System.Windows.Forms.Label
    Friend WithEvents ComboBoxResolutionSubStream As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxFrameRateSubStream As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxSubStream As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents NumericUpDownBitRateMain As System.Windows.Forms.NumericUpDown

End Class
