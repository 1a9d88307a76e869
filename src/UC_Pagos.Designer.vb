<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_Pagos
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Txt_PendingsMSC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_PaymentsMSC = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DGV_PagosMSC = New System.Windows.Forms.DataGridView
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Txt_Pendings = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_Payments = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.DGV_PagosBNB = New System.Windows.Forms.DataGridView
        Me.colMes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colConceptoCobro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colImporte = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFecha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHora = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMesMSC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colConceptoCobroMSC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colImporteMSC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFechaMSC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHoraMSC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGV_PagosMSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGV_PagosBNB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(547, 377)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Txt_PendingsMSC)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Txt_PaymentsMSC)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.DGV_PagosMSC)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(539, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pagos Banco MSC"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Txt_PendingsMSC
        '
        Me.Txt_PendingsMSC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PendingsMSC.ForeColor = System.Drawing.Color.DarkRed
        Me.Txt_PendingsMSC.Location = New System.Drawing.Point(276, 299)
        Me.Txt_PendingsMSC.Name = "Txt_PendingsMSC"
        Me.Txt_PendingsMSC.Size = New System.Drawing.Size(43, 21)
        Me.Txt_PendingsMSC.TabIndex = 87
        Me.Txt_PendingsMSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 302)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 15)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "PENDIENTES"
        '
        'Txt_PaymentsMSC
        '
        Me.Txt_PaymentsMSC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PaymentsMSC.ForeColor = System.Drawing.Color.DarkBlue
        Me.Txt_PaymentsMSC.Location = New System.Drawing.Point(105, 299)
        Me.Txt_PaymentsMSC.Name = "Txt_PaymentsMSC"
        Me.Txt_PaymentsMSC.Size = New System.Drawing.Size(43, 21)
        Me.Txt_PaymentsMSC.TabIndex = 85
        Me.Txt_PaymentsMSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 302)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 15)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "REALIZADOS"
        '
        'DGV_PagosMSC
        '
        Me.DGV_PagosMSC.AllowUserToAddRows = False
        Me.DGV_PagosMSC.AllowUserToDeleteRows = False
        Me.DGV_PagosMSC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_PagosMSC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMesMSC, Me.colConceptoCobroMSC, Me.colImporteMSC, Me.colFechaMSC, Me.colHoraMSC})
        Me.DGV_PagosMSC.Location = New System.Drawing.Point(0, 3)
        Me.DGV_PagosMSC.Name = "DGV_PagosMSC"
        Me.DGV_PagosMSC.ReadOnly = True
        Me.DGV_PagosMSC.Size = New System.Drawing.Size(533, 289)
        Me.DGV_PagosMSC.TabIndex = 83
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Txt_Pendings)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Txt_Payments)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.DGV_PagosBNB)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(539, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pagos Banco BNB"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Txt_Pendings
        '
        Me.Txt_Pendings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Pendings.ForeColor = System.Drawing.Color.DarkRed
        Me.Txt_Pendings.Location = New System.Drawing.Point(276, 299)
        Me.Txt_Pendings.Name = "Txt_Pendings"
        Me.Txt_Pendings.Size = New System.Drawing.Size(43, 21)
        Me.Txt_Pendings.TabIndex = 82
        Me.Txt_Pendings.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(192, 302)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "PENDIENTES"
        '
        'Txt_Payments
        '
        Me.Txt_Payments.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Payments.ForeColor = System.Drawing.Color.DarkBlue
        Me.Txt_Payments.Location = New System.Drawing.Point(105, 299)
        Me.Txt_Payments.Name = "Txt_Payments"
        Me.Txt_Payments.Size = New System.Drawing.Size(43, 21)
        Me.Txt_Payments.TabIndex = 80
        Me.Txt_Payments.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 302)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 15)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "REALIZADOS"
        '
        'DGV_PagosBNB
        '
        Me.DGV_PagosBNB.AllowUserToAddRows = False
        Me.DGV_PagosBNB.AllowUserToDeleteRows = False
        Me.DGV_PagosBNB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_PagosBNB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMes, Me.colConceptoCobro, Me.colImporte, Me.colFecha, Me.colHora})
        Me.DGV_PagosBNB.Location = New System.Drawing.Point(0, 3)
        Me.DGV_PagosBNB.Name = "DGV_PagosBNB"
        Me.DGV_PagosBNB.ReadOnly = True
        Me.DGV_PagosBNB.Size = New System.Drawing.Size(533, 289)
        Me.DGV_PagosBNB.TabIndex = 0
        '
        'colMes
        '
        Me.colMes.HeaderText = "Mes"
        Me.colMes.Name = "colMes"
        Me.colMes.ReadOnly = True
        Me.colMes.Width = 80
        '
        'colConceptoCobro
        '
        Me.colConceptoCobro.HeaderText = "Concepto Cobro"
        Me.colConceptoCobro.Name = "colConceptoCobro"
        Me.colConceptoCobro.ReadOnly = True
        '
        'colImporte
        '
        Me.colImporte.HeaderText = "Importe"
        Me.colImporte.Name = "colImporte"
        Me.colImporte.ReadOnly = True
        Me.colImporte.Width = 80
        '
        'colFecha
        '
        Me.colFecha.HeaderText = "Fecha"
        Me.colFecha.Name = "colFecha"
        Me.colFecha.ReadOnly = True
        Me.colFecha.Width = 80
        '
        'colHora
        '
        Me.colHora.HeaderText = "Hora"
        Me.colHora.Name = "colHora"
        Me.colHora.ReadOnly = True
        Me.colHora.Width = 80
        '
        'colMesMSC
        '
        Me.colMesMSC.HeaderText = "Periodo"
        Me.colMesMSC.Name = "colMesMSC"
        Me.colMesMSC.ReadOnly = True
        Me.colMesMSC.Width = 80
        '
        'colConceptoCobroMSC
        '
        Me.colConceptoCobroMSC.HeaderText = "Concepto Cobro"
        Me.colConceptoCobroMSC.Name = "colConceptoCobroMSC"
        Me.colConceptoCobroMSC.ReadOnly = True
        Me.colConceptoCobroMSC.Width = 150
        '
        'colImporteMSC
        '
        Me.colImporteMSC.HeaderText = "Importe"
        Me.colImporteMSC.Name = "colImporteMSC"
        Me.colImporteMSC.ReadOnly = True
        Me.colImporteMSC.Width = 80
        '
        'colFechaMSC
        '
        Me.colFechaMSC.HeaderText = "Fecha"
        Me.colFechaMSC.Name = "colFechaMSC"
        Me.colFechaMSC.ReadOnly = True
        Me.colFechaMSC.Width = 80
        '
        'colHoraMSC
        '
        Me.colHoraMSC.HeaderText = "Hora"
        Me.colHoraMSC.Name = "colHoraMSC"
        Me.colHoraMSC.ReadOnly = True
        Me.colHoraMSC.Width = 80
        '
        'UC_Pagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "UC_Pagos"
        Me.Size = New System.Drawing.Size(550, 380)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DGV_PagosMSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DGV_PagosBNB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DGV_PagosBNB As System.Windows.Forms.DataGridView
    Friend WithEvents colMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConceptoCobro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Txt_Pendings As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Payments As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_PendingsMSC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_PaymentsMSC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DGV_PagosMSC As System.Windows.Forms.DataGridView
    Friend WithEvents colMesMSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConceptoCobroMSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImporteMSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFechaMSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoraMSC As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
