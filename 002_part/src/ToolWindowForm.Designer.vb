<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolWindowForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ToolWindowForm))
        Me.LoadTest1 = New ControlHost()
        Me.SuspendLayout()
        '
        'LoadTest1
        '
        Me.LoadTest1.Location = New System.Drawing.Point(0, 0)
        Me.LoadTest1.Margin = New System.Windows.Forms.Padding(0)
        Me.LoadTest1.Name = "LoadTest1"
        Me.LoadTest1.Size = New System.Drawing.Size(185, 160)
        Me.LoadTest1.TabIndex = 0
        '
        'frm_IMEI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(187, 103)
        Me.Controls.Add(Me.LoadTest1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_IMEI"
        Me.ShowInTaskbar = False
        Me.Text = "Cobro por IMEI/Serial"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LoadTest1 As ControlHost
End Class
