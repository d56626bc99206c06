Imports System.Reflection

' Answers, in order, the message boxes that the code under test shows, and keeps their texts.
Friend Class Dialogos
    Implements IDisposable
    Private ReadOnly respuestas As New Queue(Of DialogResult)
    Public ReadOnly Textos As New List(Of String)
    Private WithEvents reloj As New Timer With {.Interval = 50}

    Public Sub New(ParamArray respuestas() As DialogResult)
        For Each r As DialogResult In respuestas
            Me.respuestas.Enqueue(r)
        Next
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Textos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(respuestas.Count > 0, respuestas.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
