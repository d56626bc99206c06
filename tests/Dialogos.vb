Imports System.Reflection

' The tests share one display and the programs' default forms: they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' Answers, in order, the dialogs that the code under test shows, and keeps the message boxes' texts.
' A DialogResult answers a message box; a String is the name typed into a file dialog.
Friend Class Dialogos
    Implements IDisposable
    Private ReadOnly respuestas As New Queue(Of Object)
    Public ReadOnly Textos As New List(Of String)
    Private WithEvents reloj As New Timer With {.Interval = 50}

    Public Sub New(ParamArray respuestas() As Object)
        For Each r As Object In respuestas
            Me.respuestas.Enqueue(r)
        Next
        reloj.Start()
    End Sub

    Private Shared Function Campo(ByVal objeto As Object, ByVal nombre As String) As Object
        Dim tipo As Type = objeto.GetType()
        Dim hallado As FieldInfo = tipo.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance)
        Do While hallado Is Nothing
            tipo = tipo.BaseType
            hallado = tipo.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance)
        Loop
        Return hallado.GetValue(objeto)
    End Function

    ' Raises a control's event as the user's click does, through its protected On… method.
    Public Shared Sub Lanza(ByVal control As Control, ByVal metodo As String, ByVal args As EventArgs)
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms
            If f.Visible And f.GetType().Name = "MessageBoxForm" Then
                Textos.Add(Campo(f, "msgbox_text"))
                f.DialogResult = If(respuestas.Count > 0, respuestas.Dequeue(), DialogResult.OK)
                Exit For
            ElseIf f.Visible And f.GetType().Name = "DialogForm" Then
                Dim dialogo As Object = Campo(f, "owner")
                CType(Campo(dialogo, "fileNameComboBox"), ComboBox).Text = respuestas.Dequeue()
                CType(Campo(dialogo, "openSaveButton"), Button).PerformClick()
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
