Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents AxSigID1 As AxSIGIDLib.AxSigID
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExpTempFile As System.Windows.Forms.Button
    Friend WithEvents cmdValTempFile As System.Windows.Forms.Button
    Friend WithEvents cmdGetFinString As System.Windows.Forms.Button
    Friend WithEvents cmdValidateFinString As System.Windows.Forms.Button
    Friend WithEvents cboResDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCloseSensor As System.Windows.Forms.Button
    Friend WithEvents cmdOpenSensor As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents Command8 As System.Windows.Forms.Button
    Friend WithEvents Command9 As System.Windows.Forms.Button
    Friend WithEvents cboUsers As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSaveImage As System.Windows.Forms.Button
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCurDelay As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.AxSigID1 = New AxSIGIDLib.AxSigID
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdValidateFinString = New System.Windows.Forms.Button
        Me.cmdGetFinString = New System.Windows.Forms.Button
        Me.cmdValTempFile = New System.Windows.Forms.Button
        Me.cmdExpTempFile = New System.Windows.Forms.Button
        Me.cmdCloseSensor = New System.Windows.Forms.Button
        Me.cboResDelay = New System.Windows.Forms.ComboBox
        Me.cmdOpenSensor = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboUsers = New System.Windows.Forms.ComboBox
        Me.Command9 = New System.Windows.Forms.Button
        Me.Command8 = New System.Windows.Forms.Button
        Me.Command7 = New System.Windows.Forms.Button
        Me.Command6 = New System.Windows.Forms.Button
        Me.Command5 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdSaveImage = New System.Windows.Forms.Button
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.cboSize = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCurDelay = New System.Windows.Forms.Button
        CType(Me.AxSigID1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'AxSigID1
        '
        Me.AxSigID1.Enabled = True
        Me.AxSigID1.Location = New System.Drawing.Point(0, 0)
        Me.AxSigID1.Name = "AxSigID1"
        Me.AxSigID1.OcxState = CType(resources.GetObject("AxSigID1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSigID1.Size = New System.Drawing.Size(16, 16)
        Me.AxSigID1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdValidateFinString)
        Me.GroupBox1.Controls.Add(Me.cmdGetFinString)
        Me.GroupBox1.Controls.Add(Me.cmdValTempFile)
        Me.GroupBox1.Controls.Add(Me.cmdExpTempFile)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 184)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Portable Fingerprint Templates"
        '
        'cmdValidateFinString
        '
        Me.cmdValidateFinString.Enabled = False
        Me.cmdValidateFinString.Location = New System.Drawing.Point(16, 144)
        Me.cmdValidateFinString.Name = "cmdValidateFinString"
        Me.cmdValidateFinString.Size = New System.Drawing.Size(144, 24)
        Me.cmdValidateFinString.TabIndex = 3
        Me.cmdValidateFinString.Text = "Validate Fingerprint String"
        '
        'cmdGetFinString
        '
        Me.cmdGetFinString.Enabled = False
        Me.cmdGetFinString.Location = New System.Drawing.Point(16, 112)
        Me.cmdGetFinString.Name = "cmdGetFinString"
        Me.cmdGetFinString.Size = New System.Drawing.Size(144, 24)
        Me.cmdGetFinString.TabIndex = 2
        Me.cmdGetFinString.Text = "Get Fingerprint String"
        '
        'cmdValTempFile
        '
        Me.cmdValTempFile.Enabled = False
        Me.cmdValTempFile.Location = New System.Drawing.Point(16, 64)
        Me.cmdValTempFile.Name = "cmdValTempFile"
        Me.cmdValTempFile.Size = New System.Drawing.Size(144, 24)
        Me.cmdValTempFile.TabIndex = 1
        Me.cmdValTempFile.Text = "Validate Fingerprint File"
        '
        'cmdExpTempFile
        '
        Me.cmdExpTempFile.Enabled = False
        Me.cmdExpTempFile.Location = New System.Drawing.Point(16, 32)
        Me.cmdExpTempFile.Name = "cmdExpTempFile"
        Me.cmdExpTempFile.Size = New System.Drawing.Size(144, 24)
        Me.cmdExpTempFile.TabIndex = 0
        Me.cmdExpTempFile.Text = "Export Fingerprint File"
        '
        'cmdCloseSensor
        '
        Me.cmdCloseSensor.Location = New System.Drawing.Point(32, 56)
        Me.cmdCloseSensor.Name = "cmdCloseSensor"
        Me.cmdCloseSensor.Size = New System.Drawing.Size(144, 24)
        Me.cmdCloseSensor.TabIndex = 3
        Me.cmdCloseSensor.Text = "Close Fingerprint Sensor"
        '
        'cboResDelay
        '
        Me.cboResDelay.Enabled = False
        Me.cboResDelay.Items.AddRange(New Object() {"none", "1/2 second", "1 second", "1 1/2 seconds", "2 seconds"})
        Me.cboResDelay.Location = New System.Drawing.Point(40, 96)
        Me.cboResDelay.Name = "cboResDelay"
        Me.cboResDelay.Size = New System.Drawing.Size(136, 21)
        Me.cboResDelay.TabIndex = 4
        Me.cboResDelay.Text = "1 1/2 seconds"
        '
        'cmdOpenSensor
        '
        Me.cmdOpenSensor.Location = New System.Drawing.Point(32, 24)
        Me.cmdOpenSensor.Name = "cmdOpenSensor"
        Me.cmdOpenSensor.Size = New System.Drawing.Size(144, 24)
        Me.cmdOpenSensor.TabIndex = 5
        Me.cmdOpenSensor.Text = "Open Fingerprint Sensor"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboUsers)
        Me.GroupBox2.Controls.Add(Me.Command9)
        Me.GroupBox2.Controls.Add(Me.Command8)
        Me.GroupBox2.Controls.Add(Me.Command7)
        Me.GroupBox2.Controls.Add(Me.Command6)
        Me.GroupBox2.Controls.Add(Me.Command5)
        Me.GroupBox2.Controls.Add(Me.Command2)
        Me.GroupBox2.Controls.Add(Me.Command1)
        Me.GroupBox2.Location = New System.Drawing.Point(208, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 224)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DAT File Optimized Fingerprint Templates"
        '
        'cboUsers
        '
        Me.cboUsers.Enabled = False
        Me.cboUsers.Location = New System.Drawing.Point(16, 192)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.Size = New System.Drawing.Size(184, 21)
        Me.cboUsers.TabIndex = 9
        '
        'Command9
        '
        Me.Command9.Enabled = False
        Me.Command9.Location = New System.Drawing.Point(120, 112)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(80, 24)
        Me.Command9.TabIndex = 8
        Me.Command9.Text = "Identify"
        '
        'Command8
        '
        Me.Command8.Enabled = False
        Me.Command8.Location = New System.Drawing.Point(16, 152)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(184, 24)
        Me.Command8.TabIndex = 7
        Me.Command8.Text = "Delete All Users"
        '
        'Command7
        '
        Me.Command7.Enabled = False
        Me.Command7.Location = New System.Drawing.Point(16, 112)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(80, 24)
        Me.Command7.TabIndex = 6
        Me.Command7.Text = "Delete User"
        '
        'Command6
        '
        Me.Command6.Enabled = False
        Me.Command6.Location = New System.Drawing.Point(120, 32)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(80, 24)
        Me.Command6.TabIndex = 5
        Me.Command6.Text = "Close Sensor"
        '
        'Command5
        '
        Me.Command5.Enabled = False
        Me.Command5.Location = New System.Drawing.Point(120, 72)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(80, 24)
        Me.Command5.TabIndex = 4
        Me.Command5.Text = "Validate ID"
        '
        'Command2
        '
        Me.Command2.Enabled = False
        Me.Command2.Location = New System.Drawing.Point(16, 72)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(80, 24)
        Me.Command2.TabIndex = 1
        Me.Command2.Text = "New User"
        '
        'Command1
        '
        Me.Command1.Enabled = False
        Me.Command1.Location = New System.Drawing.Point(16, 32)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(80, 24)
        Me.Command1.TabIndex = 0
        Me.Command1.Text = "Init DB"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cboSize)
        Me.GroupBox3.Controls.Add(Me.cboType)
        Me.GroupBox3.Controls.Add(Me.cmdSaveImage)
        Me.GroupBox3.Location = New System.Drawing.Point(440, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 216)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Fingerprint Images"
        '
        'cmdSaveImage
        '
        Me.cmdSaveImage.Enabled = False
        Me.cmdSaveImage.Location = New System.Drawing.Point(24, 152)
        Me.cmdSaveImage.Name = "cmdSaveImage"
        Me.cmdSaveImage.Size = New System.Drawing.Size(104, 32)
        Me.cmdSaveImage.TabIndex = 0
        Me.cmdSaveImage.Text = "Save Image"
        '
        'cboType
        '
        Me.cboType.Enabled = False
        Me.cboType.Items.AddRange(New Object() {"BMP", "JPG", "TIF"})
        Me.cboType.Location = New System.Drawing.Point(24, 48)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(88, 21)
        Me.cboType.TabIndex = 1
        Me.cboType.Text = "BMP"
        '
        'cboSize
        '
        Me.cboSize.Enabled = False
        Me.cboSize.Items.AddRange(New Object() {"96 px", "144 px", "192 px"})
        Me.cboSize.Location = New System.Drawing.Point(24, 96)
        Me.cboSize.Name = "cboSize"
        Me.cboSize.Size = New System.Drawing.Size(88, 21)
        Me.cboSize.TabIndex = 2
        Me.cboSize.Text = "96 px"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Image Type"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Image Size"
        '
        'cmdCurDelay
        '
        Me.cmdCurDelay.Location = New System.Drawing.Point(208, 264)
        Me.cmdCurDelay.Name = "cmdCurDelay"
        Me.cmdCurDelay.Size = New System.Drawing.Size(144, 24)
        Me.cmdCurDelay.TabIndex = 8
        Me.cmdCurDelay.Text = "Current Delay"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(616, 341)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdOpenSensor)
        Me.Controls.Add(Me.cboResDelay)
        Me.Controls.Add(Me.cmdCloseSensor)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AxSigID1)
        Me.Controls.Add(Me.cmdCurDelay)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "SigID Demo"
        CType(Me.AxSigID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
