<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCMEditor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCMEditor))
        Me.numChaff = New System.Windows.Forms.NumericUpDown()
        Me.numFlare = New System.Windows.Forms.NumericUpDown()
        Me.numIntv = New System.Windows.Forms.NumericUpDown()
        Me.numCycl = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstProgramList2 = New System.Windows.Forms.ListBox()
        Me.lblProgram2 = New System.Windows.Forms.Label()
        Me.lblProgram1 = New System.Windows.Forms.Label()
        Me.lstProgramList1 = New System.Windows.Forms.ListBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.numChaff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFlare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIntv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCycl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'numChaff
        '
        Me.numChaff.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numChaff.Location = New System.Drawing.Point(138, 48)
        Me.numChaff.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.numChaff.Name = "numChaff"
        Me.numChaff.Size = New System.Drawing.Size(80, 50)
        Me.numChaff.TabIndex = 1
        Me.numChaff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numFlare
        '
        Me.numFlare.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFlare.Location = New System.Drawing.Point(224, 48)
        Me.numFlare.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.numFlare.Name = "numFlare"
        Me.numFlare.Size = New System.Drawing.Size(80, 50)
        Me.numFlare.TabIndex = 2
        Me.numFlare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numIntv
        '
        Me.numIntv.DecimalPlaces = 2
        Me.numIntv.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIntv.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.numIntv.Location = New System.Drawing.Point(310, 48)
        Me.numIntv.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numIntv.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.numIntv.Name = "numIntv"
        Me.numIntv.Size = New System.Drawing.Size(92, 50)
        Me.numIntv.TabIndex = 3
        Me.numIntv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numIntv.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'numCycl
        '
        Me.numCycl.BackColor = System.Drawing.Color.White
        Me.numCycl.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCycl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.numCycl.Location = New System.Drawing.Point(408, 47)
        Me.numCycl.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numCycl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCycl.Name = "numCycl"
        Me.numCycl.Size = New System.Drawing.Size(80, 50)
        Me.numCycl.TabIndex = 4
        Me.numCycl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCycl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(140, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 26)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "CHAFF"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(226, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 26)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "FLARE"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(311, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 32)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "INTV"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(409, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 32)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "CYCL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 31)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "PROGRAM"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgram
        '
        Me.lblProgram.Font = New System.Drawing.Font("Segoe UI", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgram.Location = New System.Drawing.Point(31, 48)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(48, 44)
        Me.lblProgram.TabIndex = 11
        Me.lblProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(97, 60)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(25, 23)
        Me.btnForward.TabIndex = 12
        Me.btnForward.Text = ">"
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(73, 60)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(25, 23)
        Me.btnBack.TabIndex = 13
        Me.btnBack.Text = "<"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstProgramList2)
        Me.GroupBox1.Controls.Add(Me.lblProgram2)
        Me.GroupBox1.Controls.Add(Me.lblProgram1)
        Me.GroupBox1.Controls.Add(Me.lstProgramList1)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(64, 149)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 209)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Programs"
        '
        'lstProgramList2
        '
        Me.lstProgramList2.FormattingEnabled = True
        Me.lstProgramList2.Location = New System.Drawing.Point(228, 22)
        Me.lstProgramList2.Name = "lstProgramList2"
        Me.lstProgramList2.Size = New System.Drawing.Size(126, 173)
        Me.lstProgramList2.TabIndex = 9
        '
        'lblProgram2
        '
        Me.lblProgram2.Location = New System.Drawing.Point(202, 22)
        Me.lblProgram2.Name = "lblProgram2"
        Me.lblProgram2.Size = New System.Drawing.Size(29, 173)
        Me.lblProgram2.TabIndex = 11
        Me.lblProgram2.Text = "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Q" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "W" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "X" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Y" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Z"
        Me.lblProgram2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgram1
        '
        Me.lblProgram1.Location = New System.Drawing.Point(25, 22)
        Me.lblProgram1.Name = "lblProgram1"
        Me.lblProgram1.Size = New System.Drawing.Size(17, 173)
        Me.lblProgram1.TabIndex = 10
        Me.lblProgram1.Text = "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "B" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "D" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "G" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "H" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "J" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "K" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "L" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M"
        Me.lblProgram1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstProgramList1
        '
        Me.lstProgramList1.FormattingEnabled = True
        Me.lstProgramList1.Location = New System.Drawing.Point(44, 22)
        Me.lstProgramList1.Name = "lstProgramList1"
        Me.lstProgramList1.Size = New System.Drawing.Size(126, 173)
        Me.lstProgramList1.TabIndex = 8
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(321, 112)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 15
        Me.btnGuardar.Text = "SAVE"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.Location = New System.Drawing.Point(412, 112)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(75, 23)
        Me.btnBorrar.TabIndex = 17
        Me.btnBorrar.Text = "DELETE"
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnFolder
        '
        Me.btnFolder.Location = New System.Drawing.Point(138, 112)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(91, 23)
        Me.btnFolder.TabIndex = 18
        Me.btnFolder.Text = "GAME PATH ..."
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(500, 22)
        Me.StatusStrip1.TabIndex = 20
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(84, 17)
        Me.ToolStripStatusLabel1.Text = "v1.3.0 - by Sample Author"
        '
        'frmCMEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 393)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFolder)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.lblProgram)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numCycl)
        Me.Controls.Add(Me.numIntv)
        Me.Controls.Add(Me.numFlare)
        Me.Controls.Add(Me.numChaff)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCMEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick CM Editor"
        CType(Me.numChaff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFlare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIntv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCycl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents numChaff As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFlare As System.Windows.Forms.NumericUpDown
    Friend WithEvents numIntv As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCycl As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnFolder As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblProgram2 As System.Windows.Forms.Label
    Friend WithEvents lblProgram1 As System.Windows.Forms.Label
    Friend WithEvents lstProgramList2 As System.Windows.Forms.ListBox
    Friend WithEvents lstProgramList1 As System.Windows.Forms.ListBox

End Class
