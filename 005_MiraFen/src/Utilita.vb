''' <summary>
''' Routines and constants the forms use that the other files do not declare.
''' </summary>
Module Utilita
    ' ShellExecute returns a value greater than this when it succeeds (Win32 constant).
    Public Const HINSTANCE_ERROR As Long = 32

    ''' <summary>
    ''' Fits the form into Percentuale % of the screen's working area: a form larger than that is
    ''' scaled down with all its controls, a smaller one keeps its designed layout. With Centra the
    ''' form is centred in the working area.
    ''' </summary>
    Public Sub RidimensionaForm(ByVal Modulo As Form, ByVal Percentuale As Integer, ByVal Centra As Boolean)
        Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim Larghezza As Double = Area.Width * Percentuale / 100
        Dim Altezza As Double = Area.Height * Percentuale / 100
        Dim Fattore As Double = Math.Min(Larghezza / Modulo.Width, Altezza / Modulo.Height)
        If Fattore < 1 Then
            Modulo.Scale(New SizeF(CSng(Fattore), CSng(Fattore)))
        End If
        If Centra Then
            Modulo.StartPosition = FormStartPosition.Manual
            Modulo.Location = New Point(Area.X + (Area.Width - Modulo.Width) \ 2, Area.Y + (Area.Height - Modulo.Height) \ 2)
        End If
    End Sub
End Module
