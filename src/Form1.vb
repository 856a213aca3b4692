' Lets the user pick a video file in a dialog and play it inside a picture box, with a stop
' button; the video1 field holds the current clip, and both buttons skip it while it is still
' Nothing.
Imports Microsoft.DirectX.AudioVideoPlayback

Public Class Form1

    Dim video1 As Video

    <System.STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le istruzioni di costruzione necessarie dopo InitializeComponent

    End Sub

    Private Sub BApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BApri.Click
        Try

            If Not video1 Is Nothing Then video1.Stop()

            If CD.ShowDialog() = DialogResult.OK AndAlso CD.FileName <> "" Then
                Dim previous As Video = video1
                video1 = New Video(CD.FileName)
                ' The old clip is disposed only after the new one loads, so if a file fails to
                ' load, the old clip stays in video1, stopped.
                If Not previous Is Nothing Then previous.Dispose()
                video1.Owner = PictureBox1
                video1.Play()
                PictureBox1.Size = New Size(600, 450)
                video1.Size = PictureBox1.Size
            End If
        Catch
            MsgBox("File non valido")
        End Try
    End Sub

    Private Sub BStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BStop.Click

        If Not video1 Is Nothing Then
            video1.Stop()
        End If
    End Sub

End Class
