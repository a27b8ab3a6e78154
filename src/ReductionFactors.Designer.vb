<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReductionFactors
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTemperature = New System.Windows.Forms.TextBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.dgvFactors = New System.Windows.Forms.DataGridView()
        Me.colSteel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProduct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Close_Button = New System.Windows.Forms.Button()
        CType(Me.dgvFactors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Temperature [ºC]"
        '
        'txtTemperature
        '
        Me.txtTemperature.Location = New System.Drawing.Point(126, 12)
        Me.txtTemperature.Name = "txtTemperature"
        Me.txtTemperature.Size = New System.Drawing.Size(80, 20)
        Me.txtTemperature.TabIndex = 1
        Me.txtTemperature.Text = "500"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(214, 10)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(90, 24)
        Me.btnCalculate.TabIndex = 2
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'dgvFactors
        '
        Me.dgvFactors.AllowUserToAddRows = False
        Me.dgvFactors.AllowUserToDeleteRows = False
        Me.dgvFactors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFactors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSteel, Me.colProduct, Me.colKy, Me.colKE})
        Me.dgvFactors.Location = New System.Drawing.Point(12, 44)
        Me.dgvFactors.Name = "dgvFactors"
        Me.dgvFactors.ReadOnly = True
        Me.dgvFactors.RowHeadersVisible = False
        Me.dgvFactors.Size = New System.Drawing.Size(560, 420)
        Me.dgvFactors.TabIndex = 3
        '
        'colSteel
        '
        Me.colSteel.HeaderText = "Steel"
        Me.colSteel.Name = "colSteel"
        Me.colSteel.ReadOnly = True
        Me.colSteel.Width = 150
        '
        'colProduct
        '
        Me.colProduct.HeaderText = "Product"
        Me.colProduct.Name = "colProduct"
        Me.colProduct.ReadOnly = True
        Me.colProduct.Width = 170
        '
        'colKy
        '
        Me.colKy.HeaderText = "ky,θ = fy,θ / fy"
        Me.colKy.Name = "colKy"
        Me.colKy.ReadOnly = True
        Me.colKy.Width = 110
        '
        'colKE
        '
        Me.colKE.HeaderText = "kE,θ = Ea,θ / Ea"
        Me.colKE.Name = "colKE"
        Me.colKE.ReadOnly = True
        Me.colKE.Width = 110
        '
        'Close_Button
        '
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(492, 476)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(80, 26)
        Me.Close_Button.TabIndex = 4
        Me.Close_Button.Text = "Close"
        Me.Close_Button.UseVisualStyleBackColor = True
        '
        'ReductionFactors
        '
        Me.AcceptButton = Me.btnCalculate
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(584, 514)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTemperature)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.dgvFactors)
        Me.Controls.Add(Me.Close_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReductionFactors"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steel properties at high temperatures"
        CType(Me.dgvFactors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTemperature As System.Windows.Forms.TextBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents dgvFactors As System.Windows.Forms.DataGridView
    Friend WithEvents colSteel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
