' Stand-in for Microsoft.VisualBasic.Compatibility.VB6, which is not to be had here.
' It holds only the members that the programs call.
Namespace VB6

    Public Module Soporte

        Public Function GetItemString(ByVal lista As ListBox, ByVal indice As Integer) As String
            Return lista.GetItemText(lista.Items(indice))
        End Function

        Public Sub SetItemString(ByVal lista As ListBox, ByVal indice As Integer, ByVal texto As String)
            lista.Items(indice) = texto
        End Sub

        Public Function Format(ByVal expresion As Object, Optional ByVal estilo As String = "") As String
            Return Strings.Format(expresion, estilo)
        End Function

        Public Function FontChangeUnderline(ByVal fuente As Font, ByVal subrayado As Boolean) As Font
            If subrayado Then Return New Font(fuente, fuente.Style Or FontStyle.Underline)
            Return New Font(fuente, fuente.Style And Not FontStyle.Underline)
        End Function

    End Module

    ' A string that always holds Length characters, padded with blanks or cut.
    Public Class FixedLengthString
        Private ReadOnly largo As Integer
        Private texto As String

        Public Sub New(ByVal largo As Integer)
            Me.largo = largo
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return texto
            End Get
            Set(ByVal valor As String)
                texto = Left(valor & Space(largo), largo)
            End Set
        End Property
    End Class

    ' A list of the names of the files in Path that match Pattern.
    Public Class FileListBox
        Inherits ListBox
        Private carpeta As String = ""

        Public Property Pattern() As String = "*.*"

        Public Property Path() As String
            Get
                Return carpeta
            End Get
            Set(ByVal valor As String)
                carpeta = valor
                If valor = "" Then valor = CurDir()
                Items.Clear()
                For Each archivo As String In System.IO.Directory.GetFiles(valor, Pattern)
                    Items.Add(System.IO.Path.GetFileName(archivo))
                Next
            End Set
        End Property
    End Class

End Namespace
