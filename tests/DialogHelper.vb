Imports System.Reflection

''' <summary>Answers the message boxes and dialogs that a job shows, and keeps what they said.</summary>
Public Class DialogHelper
    Implements IDisposable
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly answers As New Queue(Of DialogResult)
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>Called with each dialog that is not a message box; it may fill it in and close it.</summary>
    Public OnDialog As Action(Of Form)

    ''' <summary>Mono's file dialogs open on the desktop folder, and stop on a message when it is missing.</summary>
    Shared Sub New()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
    End Sub

    Public Sub New(ParamArray answers As DialogResult())
        For Each a In answers
            Me.answers.Enqueue(a)
        Next
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    ''' <summary>Message boxes are answered first, since one may stand over another dialog.</summary>
    Private Sub Tick(sender As Object, e As EventArgs)
        Dim visibles = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
        Dim abiertos = visibles.Where(Function(f) f.Modal).ToList()
        Dim mensaje = visibles.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If mensaje IsNot Nothing Then
            Dim field = mensaje.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Shown.Add(CStr(field.GetValue(mensaje)))
            mensaje.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
        ElseIf OnDialog IsNot Nothing AndAlso abiertos.Count > 0 AndAlso Not ocupado Then
            ' Posted, so that a message box the dialog then shows is still answered by the next tick.
            Dim dialogo = abiertos.Last()
            ocupado = True
            dialogo.BeginInvoke(New MethodInvoker(Sub()
                                                      OnDialog(dialogo)
                                                      ocupado = False
                                                  End Sub))
        End If
    End Sub
    Private ocupado As Boolean

    ''' <summary>An OnDialog that answers a file dialog with this path.</summary>
    Public Shared Function Archivo(ruta As String) As Action(Of Form)
        Return Sub(f)
                   Dim controles = Todos(f)
                   Dim nombre = controles.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If nombre Is Nothing Then Return
                   nombre.Text = ruta
                   controles.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    Public Shared Function Todos(c As Control) As List(Of Control)
        Dim lista As New List(Of Control)
        For Each h As Control In c.Controls
            lista.Add(h)
            lista.AddRange(Todos(h))
        Next
        Return lista
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
