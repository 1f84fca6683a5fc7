<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Main
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BtnIzdavanje = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnIzdavanje
        '
        Me.BtnIzdavanje.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIzdavanje.Location = New System.Drawing.Point(40, 40)
        Me.BtnIzdavanje.Name = "BtnIzdavanje"
        Me.BtnIzdavanje.Size = New System.Drawing.Size(240, 60)
        Me.BtnIzdavanje.TabIndex = 0
        Me.BtnIzdavanje.Text = "Izdavanje računa"
        Me.BtnIzdavanje.UseVisualStyleBackColor = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(320, 140)
        Me.Controls.Add(Me.BtnIzdavanje)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KasaMiddle"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnIzdavanje As System.Windows.Forms.Button
End Class
