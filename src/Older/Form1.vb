' Older version of Form1 (400x300 layout); kept beside the current one, which Sub Main in Form1.vb starts.
Namespace Older

Public Class Form1

    'Dichiarazione oggetto video
    Dim video1 As Microsoft.DirectX.AudioVideoPlayback.Video

    <System.STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()
        'Risorse richieste da Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub BApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BApri.Click
        'Controllo sulla correttezza del file
        Try
            ' Stopped before choosing; it stays stopped if the dialog is cancelled.
            If Not (video1 Is Nothing) Then
                video1.Stop()
            End If
            ' Cleared so a cancelled dialog leaves it empty and the previous file is not reopened.
            CD.FileName = ""
            'Apertura visualizzatore
            CD.ShowDialog()
            'Controllo se il file è corretto o è stato premuto annulla
            If Not (CD.FileName = "") Then
                Dim previous As Microsoft.DirectX.AudioVideoPlayback.Video = video1
                video1 = New Microsoft.DirectX.AudioVideoPlayback.Video(CD.FileName)
                If Not (previous Is Nothing) Then previous.Dispose()
                ' Renders the video inside the picture box instead of a separate window.
                video1.Owner = PictureBox1
                video1.Play()
                PictureBox1.Size = New Size(400, 300)
                video1.Size = PictureBox1.Size
            End If

        Catch 'Errore di altro tipo
            MsgBox("File non valido")
        End Try
    End Sub

    Private Sub BStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStop.Click
        If Not (video1 Is Nothing) Then
            video1.Stop()
        End If
    End Sub
End Class

End Namespace
