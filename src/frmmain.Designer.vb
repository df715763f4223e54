<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtnofloads = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtlength = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblAy = New System.Windows.Forms.Label()
        Me.lblBy = New System.Windows.Forms.Label()
        Me.grdDiagrama = New System.Windows.Forms.DataGridView()
        Me.xi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AxMSChart1 = New AxMSChart20Lib.AxMSChart()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDiagrama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(457, 280)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'txtnofloads
        '
        Me.txtnofloads.Location = New System.Drawing.Point(356, 82)
        Me.txtnofloads.Name = "txtnofloads"
        Me.txtnofloads.Size = New System.Drawing.Size(90, 20)
        Me.txtnofloads.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(353, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Αριθμός φορτίων"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(246, 230)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Συνολικό μήκος (m)"
        '
        'txtlength
        '
        Me.txtlength.Location = New System.Drawing.Point(249, 246)
        Me.txtlength.Name = "txtlength"
        Me.txtlength.Size = New System.Drawing.Size(97, 20)
        Me.txtlength.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(489, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 42)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Εισ. δεδομένων" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Επίλυση"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblAy
        '
        Me.lblAy.AutoSize = True
        Me.lblAy.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblAy.Location = New System.Drawing.Point(65, 227)
        Me.lblAy.Name = "lblAy"
        Me.lblAy.Size = New System.Drawing.Size(0, 13)
        Me.lblAy.TabIndex = 6
        '
        'lblBy
        '
        Me.lblBy.AutoSize = True
        Me.lblBy.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBy.Location = New System.Drawing.Point(382, 234)
        Me.lblBy.Name = "lblBy"
        Me.lblBy.Size = New System.Drawing.Size(0, 13)
        Me.lblBy.TabIndex = 7
        '
        'grdDiagrama
        '
        Me.grdDiagrama.AllowUserToAddRows = False
        Me.grdDiagrama.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDiagrama.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xi, Me.Ve, Me.mi})
        Me.grdDiagrama.Location = New System.Drawing.Point(12, 311)
        Me.grdDiagrama.Name = "grdDiagrama"
        Me.grdDiagrama.Size = New System.Drawing.Size(304, 260)
        Me.grdDiagrama.TabIndex = 8
        '
        'xi
        '
        Me.xi.HeaderText = "Απόσταση x(i)"
        Me.xi.Name = "xi"
        Me.xi.ReadOnly = True
        '
        'Ve
        '
        Me.Ve.HeaderText = "Τέμνουσες V(i)(δεξια)"
        Me.Ve.Name = "Ve"
        Me.Ve.ReadOnly = True
        '
        'mi
        '
        Me.mi.HeaderText = "Ροπές M(i)"
        Me.mi.Name = "mi"
        Me.mi.ReadOnly = True
        '
        'AxMSChart1
        '
        Me.AxMSChart1.DataSource = Nothing
        Me.AxMSChart1.Location = New System.Drawing.Point(322, 311)
        Me.AxMSChart1.Name = "AxMSChart1"
        Me.AxMSChart1.OcxState = CType(resources.GetObject("AxMSChart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSChart1.Size = New System.Drawing.Size(417, 260)
        Me.AxMSChart1.TabIndex = 9
        Me.AxMSChart1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(489, 94)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(107, 42)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Διάγραμμα Ροπών"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(489, 163)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(107, 42)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Διάγραμμα τεμνουσών"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(489, 94)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(107, 42)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Έξοδος"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 493)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.AxMSChart1)
        Me.Controls.Add(Me.grdDiagrama)
        Me.Controls.Add(Me.lblBy)
        Me.Controls.Add(Me.lblAy)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtlength)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnofloads)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmmain"
        Me.Text = "Επίλυση αμφιέρειστης δοκού υπο μοναχικά φορτία"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDiagrama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtnofloads As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtlength As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblAy As System.Windows.Forms.Label
    Friend WithEvents lblBy As System.Windows.Forms.Label
    Friend WithEvents grdDiagrama As System.Windows.Forms.DataGridView
    Friend WithEvents xi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AxMSChart1 As AxMSChart20Lib.AxMSChart
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

End Class
