<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContenutoZip
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblFileZip As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDimensione As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColData As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnChiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFileZip = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColNome = New System.Windows.Forms.ColumnHeader()
        Me.ColDimensione = New System.Windows.Forms.ColumnHeader()
        Me.ColData = New System.Windows.Forms.ColumnHeader()
        Me.BtnChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblFileZip
        '
        Me.lblFileZip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileZip.AutoEllipsis = True
        Me.lblFileZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileZip.Location = New System.Drawing.Point(8, 8)
        Me.lblFileZip.Name = "lblFileZip"
        Me.lblFileZip.Size = New System.Drawing.Size(504, 18)
        Me.lblFileZip.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColNome, Me.ColDimensione, Me.ColData})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(8, 30)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(504, 300)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColNome
        '
        Me.ColNome.Text = "Nome"
        Me.ColNome.Width = 280
        '
        'ColDimensione
        '
        Me.ColDimensione.Text = "Dimensione"
        Me.ColDimensione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColDimensione.Width = 90
        '
        'ColData
        '
        Me.ColData.Text = "Data"
        Me.ColData.Width = 110
        '
        'BtnChiudi
        '
        Me.BtnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnChiudi.Location = New System.Drawing.Point(432, 338)
        Me.BtnChiudi.Name = "BtnChiudi"
        Me.BtnChiudi.Size = New System.Drawing.Size(80, 24)
        Me.BtnChiudi.TabIndex = 2
        Me.BtnChiudi.Text = "Chiudi"
        Me.BtnChiudi.UseVisualStyleBackColor = True
        '
        'ContenutoZip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnChiudi
        Me.ClientSize = New System.Drawing.Size(520, 370)
        Me.Controls.Add(Me.BtnChiudi)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.lblFileZip)
        Me.MinimizeBox = False
        Me.Name = "ContenutoZip"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contenuto del salvataggio"
        Me.ResumeLayout(False)

    End Sub
End Class
