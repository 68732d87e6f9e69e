Imports System.Runtime.InteropServices

''' <summary>
''' Esci and closing the window end the program (End), so these run it as its own process under
''' the X display, driven with xdotool.
''' </summary>
Public Class ChiusuraTest

    <StructLayout(LayoutKind.Sequential)>
    Private Structure XClientMessageEvent
        Dim Tipo As Integer
        Dim Serie As IntPtr
        Dim Inviato As Integer
        Dim Schermo As IntPtr
        Dim Finestra As IntPtr
        Dim TipoMessaggio As IntPtr
        Dim Formato As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> Dim Dati() As IntPtr
    End Structure

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal Nome As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal Schermo As IntPtr, ByVal Nome As String, ByVal SoloSeEsiste As Boolean) As IntPtr
    ''' <summary>
    ''' The event is passed ByRef, so XSendEvent gets a pointer to the structure marshalled in the
    ''' sequential field order above, with the 17 array slots laid out inline.
    ''' </summary>
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal Schermo As IntPtr, ByVal Finestra As IntPtr, ByVal Propaga As Boolean, ByVal Maschera As IntPtr, ByRef Evento As XClientMessageEvent) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal Schermo As IntPtr) As Integer

    ''' <summary>
    ''' Output and error are redirected so that Chiuso can search them for an unhandled exception;
    ''' callers decide whether to wait.
    ''' </summary>
    Private Shared Function Esegui(ByVal Programma As String, ByVal Argomenti As String) As Process
        Return Process.Start(New ProcessStartInfo(Programma, Argomenti) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
    End Function

    Private Shared Function Cerca(ByVal Titolo As String) As Long
        ' --sync makes xdotool wait until a matching visible window exists, and the ^ and $
        ' anchors require the whole title, so a window whose title only contains the text is not
        ' taken.
        Dim Ricerca = Esegui("xdotool", "search --sync --onlyvisible --name ""^" & Titolo & "$""")
        Assert.True(Ricerca.WaitForExit(30000))
        ' xdotool prints one window id per line, and only the first one is used.
        Cerca = CLng(Ricerca.StandardOutput.ReadToEnd().Split(vbLf(0))(0))
        Threading.Thread.Sleep(1000)
    End Function

    ''' <summary>
    ''' Starts the built program under mono from the test output folder and returns its process,
    ''' handing back the main window id through the ByRef argument.
    ''' </summary>
    Private Shared Function AvviaProgramma(ByRef Finestra As Long) As Process
        Dim Programma = Esegui("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TraveFon2011.exe") & """")
        Finestra = Cerca("TraveFon 2011")
        Return Programma
    End Function

    Private Shared Sub Clic(ByVal Finestra As Long, ByVal x As Integer, ByVal y As Integer)
        ' Coordinates are relative to the given window, so clicks do not depend on where it sits
        ' on the screen; after xdotool ends, half a second lets the program react before the next
        ' click.
        Esegui("xdotool", String.Format("mousemove --window {0} {1} {2} click 1", Finestra, x, y)).WaitForExit()
        Threading.Thread.Sleep(500)
    End Sub

    Private Shared Sub Chiuso(ByVal Programma As Process)
        ' A process still running after ten seconds is killed, so a hang does not outlive the
        ' test, yet the assertion still fails.
        Dim Finito = Programma.WaitForExit(10000)
        If Not Finito Then Programma.Kill()
        Assert.True(Finito)
        Assert.Equal(0, Programma.ExitCode)
        ' Text printed about an unhandled exception during shutdown fails the test even when the
        ' exit code is 0.
        Assert.DoesNotContain("Unhandled", Programma.StandardError.ReadToEnd() & Programma.StandardOutput.ReadToEnd())
    End Sub

    <Fact>
    Public Sub EsciChiudeIlProgramma()
        Dim Finestra As Long
        Dim Programma = AvviaProgramma(Finestra)
        Clic(Finestra, 29, 14)   ' File
        Clic(Finestra, 63, 105)  ' Esci
        Chiuso(Programma)
    End Sub

    <Fact>
    Public Sub EsciDopoUnMessaggioChiudeIlProgramma()
        ' Mono's fault at the end showed in about one exit of three, so the test exits several times.
        For Prova = 1 To 6
            Dim Finestra As Long
            Dim Programma = AvviaProgramma(Finestra)
            Clic(Finestra, 77, 14)   ' Dati
            Clic(Finestra, 138, 39)  ' Dati generali
            Dim Dialogo = Cerca("Dati generali")
            ' Ok with empty fields brings up a message box that is found by its own title and must
            ' be dismissed before Annulla can reach the dialog.
            Clic(Dialogo, 87, 323)   ' Ok with empty fields
            Clic(Cerca("TraveFon2011"), 136, 51)  ' OK to the message
            Clic(Dialogo, 264, 323)  ' Annulla
            Clic(Finestra, 29, 14)   ' File
            Clic(Finestra, 63, 105)  ' Esci
            Chiuso(Programma)
        Next
    End Sub

    <Fact>
    Public Sub ChiudereLaFinestraChiudeIlProgramma()
        Dim Finestra As Long
        Dim Programma = AvviaProgramma(Finestra)
        ' What a window manager sends when the user closes the window.
        Dim Schermo = XOpenDisplay(IntPtr.Zero)
        ' A client message to the main window with WM_PROTOCOLS as its type and WM_DELETE_WINDOW
        ' as its first data item; format 32 makes the data be read as 32-bit items.
        Dim Evento As New XClientMessageEvent With {
            .Tipo = 33, .Finestra = New IntPtr(Finestra), .Formato = 32, .Dati = New IntPtr(16) {},
            .TipoMessaggio = XInternAtom(Schermo, "WM_PROTOCOLS", False)}
        Evento.Dati(0) = XInternAtom(Schermo, "WM_DELETE_WINDOW", False)
        ' Sent directly to the window with no propagation and an empty event mask, so only the
        ' client owning the window receives it.
        XSendEvent(Schermo, Evento.Finestra, False, IntPtr.Zero, Evento)
        ' Closing the display flushes Xlib's output buffer, which is what actually delivers the
        ' event.
        XCloseDisplay(Schermo)
        Chiuso(Programma)
    End Sub
End Class
