Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports AVLess02

' Drives Form1 as the program does, under Xvfb: each test shows the form on an STA thread of its own,
' presses its buttons and answers the modal dialogs as a user would.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test class instance gets its own new directory under the temp path, named by a random
    ''' file name, so files from different tests never collide; Dispose deletes it with everything
    ''' in it.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Private Function WriteFile(ByVal name As String, ByVal content As String) As String
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllText(file, content)
        Return file
    End Function

    Private Function AviFile(ByVal name As String) As String
        ' These 16 ASCII characters exactly fill the 16-byte header Video reads: "RIFF" at bytes 0
        ' to 3 and "AVI " at bytes 8 to 11 pass its AVI check, and the other bytes are filler.
        Return WriteFile(name, "RIFF0000AVI LIST")
    End Function

    ''' <summary>
    ''' WinForms controls and modal dialogs need a single-threaded apartment, so the form lives and
    ''' dies on a thread of its own and the test thread just waits for it.
    ''' </summary>
    Private Shared Sub WithForm(ByVal steps As Action(Of Form1))
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         Using form As New Form1()
                                             form.Show()
                                             steps(form)
                                         End Using
                                     Catch ex As Exception
                                         ' Written on the form thread and read only after Join
                                         ' returns, so the test thread sees the assignment.
                                         failure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        ' Rethrowing through ExceptionDispatchInfo keeps the original stack trace, so xUnit
        ' reports where the step really failed.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Presses Apri with file typed into the dialog, then Open (or Cancel) there and OK in any message box.
    ' Returns the messages shown (Mono's message box holds its text in msgbox_text).
    Private Shared Function Apri(ByVal form As Form1, ByVal file As String, Optional ByVal cancel As Boolean = False) As List(Of String)
        Dim messages As New List(Of String)
        form.CD.FileName = file
        ' The tick handler runs inside the modal dialog's own message loop, because PerformClick
        ' on BApri does not return until every dialog it opens has closed.
        Using timer As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' ToArray takes a snapshot first, since clicking a button
                                       ' closes the dialog and changes Application.OpenForms while
                                       ' it is being walked.
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToArray()
                                           Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           ' Only message boxes carry msgbox_text, so the file
                                           ' dialog adds nothing to the list.
                                           If message IsNot Nothing Then messages.Add(message.GetValue(dialog))
                                           ' With cancel set, every modal dialog open at that tick
                                           ' is cancelled, message boxes included.
                                           If cancel Then dialog.CancelButton.PerformClick() Else dialog.AcceptButton.PerformClick()
                                       Next
                                   End Sub
            timer.Start()
            form.BApri.PerformClick()
        End Using
        Return messages
    End Function

    <Fact>
    Public Sub ApriPlaysTheVideoInThePictureBoxAt600x450AndASecondApriStopsItForTheNext()
        WithForm(Sub(form)
                     Assert.Empty(Apri(form, AviFile("first.avi")))
                     ' Owner calls BringToFront, so the newest video window is always at index 0.
                     Dim first As Control = form.PictureBox1.Controls(0)
                     Assert.Equal("first.avi - playing", first.Text)
                     Assert.Equal(New Size(600, 450), first.Size)
                     Assert.Equal(New Size(600, 450), form.PictureBox1.Size)

                     Assert.Empty(Apri(form, AviFile("second.avi")))
                     ' The first window stays in PictureBox1's Controls after the second open and
                     ' now reads stopped.
                     Assert.Equal("first.avi - stopped", first.Text)
                     Assert.Equal("second.avi - playing", form.PictureBox1.Controls(0).Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ApriOnAFileThatIsNoVideoSaysFileNonValidoAndShowsNothing()
        WithForm(Sub(form)
                     ' The name ends in .avi, but its header matches none of Video's formats, so
                     ' its constructor throws.
                     Assert.Equal({"File non valido"}, Apri(form, WriteFile("notes.avi", "just some text")))
                     Assert.Empty(form.PictureBox1.Controls)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CancelInTheDialogStopsThePlayingVideoAndOpensNothing()
        WithForm(Sub(form)
                     Apri(form, AviFile("first.avi"))
                     Apri(form, AviFile("second.avi"), cancel:=True)
                     Assert.Equal("first.avi - stopped", form.PictureBox1.Controls.Cast(Of Control).Single().Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub StopStopsThePlayingVideoAndDoesNothingWithoutOne()
        WithForm(Sub(form)
                     ' Pressed with no video opened yet, to show that Stop adds no window.
                     form.BStop.PerformClick()
                     Assert.Empty(form.PictureBox1.Controls)
                     Apri(form, AviFile("first.avi"))
                     form.BStop.PerformClick()
                     Assert.Equal("first.avi - stopped", form.PictureBox1.Controls(0).Text)
                 End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub
End Class
