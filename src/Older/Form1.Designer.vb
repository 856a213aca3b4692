Namespace Older

Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo dipose per la pulitura della lista dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: La procedura che segue è richiesta da Windows Form Designer
    'Può essere modificata utilizzando Windows Form Designer.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents BStop As System.Windows.Forms.Button
    Friend WithEvents BApri As System.Windows.Forms.Button
    Friend WithEvents CD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BStop = New System.Windows.Forms.Button
        Me.BApri = New System.Windows.Forms.Button
        Me.CD = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'BStop
        '
        Me.BStop.Location = New System.Drawing.Point(432, 72)
        Me.BStop.Name = "BStop"
        Me.BStop.Size = New System.Drawing.Size(56, 32)
        Me.BStop.TabIndex = 0
        Me.BStop.Text = "BStop"
        '
        'BApri
        '
        Me.BApri.Location = New System.Drawing.Point(432, 24)
        Me.BApri.Name = "BApri"
        Me.BApri.Size = New System.Drawing.Size(56, 32)
        Me.BApri.TabIndex = 1
        Me.BApri.Text = "Apri"
        '
        'CD
        '
        Me.CD.Filter = "File video|*.avi;*.wmv;*.mpg"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 300)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(544, 342)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BApri, Me.BStop, Me.PictureBox1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Video player"
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
