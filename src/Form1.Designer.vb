Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'è possibile modificarla in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents CD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BApri As System.Windows.Forms.Button
    Friend WithEvents BStop As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CD = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BApri = New System.Windows.Forms.Button()
        Me.BStop = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CD
        '
        Me.CD.Filter = "File video|*.avi;*.wmv;*.mpg"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(123, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(600, 450)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'BApri
        '
        Me.BApri.Location = New System.Drawing.Point(12, 12)
        Me.BApri.Name = "BApri"
        Me.BApri.Size = New System.Drawing.Size(105, 32)
        Me.BApri.TabIndex = 4
        Me.BApri.Text = "Apri"
        '
        'BStop
        '
        Me.BStop.Location = New System.Drawing.Point(12, 60)
        Me.BStop.Name = "BStop"
        Me.BStop.Size = New System.Drawing.Size(105, 32)
        Me.BStop.TabIndex = 3
        Me.BStop.Text = "Stop"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(855, 548)
        Me.Controls.Add(Me.BApri)
        Me.Controls.Add(Me.BStop)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Video player"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
