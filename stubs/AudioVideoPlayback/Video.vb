' Stand-in for Managed DirectX's AudioVideoPlayback.Video (DirectShow playback, Windows only), so that Form1 runs here.
' It takes a file with an AVI, WMV or MPG header and refuses any other; its video window is a plain black child
' control of Owner that shows the file's name and whether it is playing or stopped; Dispose removes it. It decodes no frames.
Public Class Video
    Implements IDisposable

    Private Shared ReadOnly AsfHeaderGuid As Byte() = {&H30, &H26, &HB2, &H75, &H8E, &H66, &HCF, &H11, &HA6, &HD9, &H0, &HAA, &H0, &H62, &HCE, &H6C}

    Private ReadOnly name As String
    Private ReadOnly window As New Label With {.BackColor = Color.Black, .ForeColor = Color.White, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New(ByVal fileName As String)
        Dim head(15) As Byte
        Using stream As FileStream = File.OpenRead(fileName)
            stream.Read(head, 0, head.Length)
        End Using
        Dim isAvi As Boolean = Encoding.ASCII.GetString(head, 0, 4) = "RIFF" AndAlso Encoding.ASCII.GetString(head, 8, 4) = "AVI "
        Dim isWmv As Boolean = head.SequenceEqual(AsfHeaderGuid)
        Dim isMpg As Boolean = head(0) = 0 AndAlso head(1) = 0 AndAlso head(2) = 1 AndAlso (head(3) = &HBA OrElse head(3) = &HB3)
        If Not (isAvi OrElse isWmv OrElse isMpg) Then Throw New InvalidDataException("Not an AVI, WMV or MPG file: " & fileName)
        name = Path.GetFileName(fileName)
        Show("stopped")
    End Sub

    Public WriteOnly Property Owner As Control
        Set(ByVal value As Control)
            window.Parent = value
            window.BringToFront()
        End Set
    End Property

    Public WriteOnly Property Size As Size
        Set(ByVal value As Size)
            window.Size = value
        End Set
    End Property

    Public Sub Play()
        Show("playing")
    End Sub

    Public Sub [Stop]()
        Show("stopped")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    Private Sub Show(ByVal state As String)
        window.Text = name & " - " & state
    End Sub
End Class
