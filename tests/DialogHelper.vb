Imports System.Reflection

''' <summary>Answers the message boxes and dialogs that a job shows, and keeps what they said.</summary>
Public Class DialogHelper
    Implements IDisposable
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly answers As New Queue(Of DialogResult)
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>Called with each dialog that is not a message box; it may fill it in and close it.</summary>
    Public OnDialog As Action(Of Form)

    Public Sub New(ParamArray answers As DialogResult())
        For Each a In answers
            Me.answers.Enqueue(a)
        Next
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(CStr(field.GetValue(f)))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            ElseIf OnDialog IsNot Nothing Then
                OnDialog(f)
            End If
        Next
    End Sub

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
