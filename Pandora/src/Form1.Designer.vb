<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AxQTControl1 = New AxQTOControlLib.AxQTControl
        CType(Me.AxQTControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxQTControl1
        '
        Me.AxQTControl1.Enabled = True
        Me.AxQTControl1.Location = New System.Drawing.Point(56, 26)
        Me.AxQTControl1.Name = "AxQTControl1"
        Me.AxQTControl1.OcxState = CType(resources.GetObject("AxQTControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxQTControl1.Size = New System.Drawing.Size(613, 376)
        Me.AxQTControl1.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 434)
        Me.Controls.Add(Me.AxQTControl1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxQTControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxQTControl1 As AxQTOControlLib.AxQTControl

End Class
