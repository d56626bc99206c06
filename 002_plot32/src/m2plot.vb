''' <summary>
''' Lets the user choose plot jobs from a folder, queue them with a copy count and run them through
''' a generated batch file. At load, the first comma-separated field of the command line names the
''' folder. Each file filebat lists there is added to lista as its title, two tabs and its full
''' path, but only if a .plt file of the same base name exists. Moving an entry into plot adds a
''' one-digit copy count and a space in front, and comas reads the path from either form as tab
''' field 2. Captions and prompts come from mensajes, which cargaMensajes must fill before LeeRes is
''' used.
''' </summary>
Friend Class m2plot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected entries from lista to the end of plot with a copy count of 1; any
    ''' run-time error ends the handler silently through L0.
    ''' </summary>
    Private Sub agregar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles agregar.Click
        'MueveUno Lista=>Plot

        On Error GoTo L0
        Dim archi As String
        Dim i As Integer

        If lista.SelectedItems.Count = 0 Then
            If lista.SelectedIndex = -1 Then
                MsgBox(LeeRes("014"), MsgBoxStyle.OkOnly, LeeRes("013"))
                Exit Sub
            End If
            archi = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lista, lista.SelectedIndex)
            plot.Items.Add("1" & " " & archi)
            lista.Items.RemoveAt(lista.SelectedIndex)
        Else
            ' Copies every selected entry first and removes them afterwards, so the removals
            ' cannot shift the indices this loop still has to read.
            For i = 0 To lista.Items.Count - 1
                If lista.GetSelected(i) = True Then
                    archi = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lista, i)
                    plot.Items.Add("1" & " " & archi)
                End If
            Next i
            ' Removes one selected item per pass and rescans from the end, so that RemoveAt leaves the
            ' indices of the other selected items as they were.
            Do While lista.SelectedItems.Count > 0
                For i = lista.Items.Count - 1 To 0 Step -1
                    If lista.GetSelected(i) = True Then
                        lista.Items.RemoveAt(i)
                        Exit For
                    End If
                Next i
            Loop
            ' The details shown may belong to an entry that has just been moved, so they are
            ' cleared.
            info.Items.Clear()
            lista.Focus()
            Exit Sub
        End If


L0:
    End Sub
    ''' <summary>
    ''' Asks for confirmation before ending the whole application.
    ''' </summary>
    Private Sub cancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cancelar.Click
        Dim res As Object

        ' End stops the program at once.
        res = MsgBox(LeeRes("110"), MsgBoxStyle.YesNo, LeeRes("013"))

        If res = MsgBoxResult.Yes Then
            End
        End If

    End Sub
    Private Sub comenzar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comenzar.Click
        ' Ejecuta y crea el archivo bat
        Dim archi As String
        Dim arbat As String
        Dim i As Object

        If plot.Items.Count = 0 Then
            MsgBox(LeeRes("111"), MsgBoxStyle.OkOnly, LeeRes("013"))
            Exit Sub
        End If

        ' File number 1 is also used by LeePloteos and infolist, so it must be closed before
        ' either of them runs again.
        FileOpen(1, My.Application.Info.DirectoryPath & "\ploteo.bat", OpenMode.Output)

        For i = 0 To plot.Items.Count - 1
            ' Tab field 2 of a queued entry is the path, because the copy count and the title
            ' together form field 1.
            archi = comas(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(plot, i), 2, vbTab)
            ' Only the first character is taken as the count, which matches the single digits 1 to
            ' 9 that copias offers.
            arbat = Mid(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(plot, i), 1, 1)
            PrintLine(1, "@call """ & archi & """ " & arbat)
        Next i
        ' Print adds no line ending, so cls is the last text in the file.
        Print(1, "cls")

        FileClose(1)
        ChDir(My.Application.Info.DirectoryPath)

        ' Shell starts the batch and returns at once without waiting for the plots to finish, so
        ' this form stays open.
        Shell(My.Application.Info.DirectoryPath & "\ploteo.bat", AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Returns the windir environment variable, or an empty string when it is not set.
    ''' </summary>
    Function WinDir() As String

        WinDir = Environ("windir")

    End Function

    ''' <summary>
    ''' Replaces the copy count of the selected plot entry with the chosen digit. For example,
    ''' choosing 3 on "1 Title..." keeps everything from the third character on and gives "3
    ''' Title...".
    ''' </summary>
    Private Sub copias_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles copias.SelectedIndexChanged
        Dim archi As String

        'cambia de nro de copias

        If plot.SelectedIndex = -1 Then
            MsgBox(LeeRes("015"), MsgBoxStyle.OkOnly, LeeRes("013"))
            Exit Sub
        End If

        archi = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(plot, plot.SelectedIndex)
        archi = copias.Text & " " & Mid(archi, 3)
        Microsoft.VisualBasic.Compatibility.VB6.SetItemString(plot, plot.SelectedIndex, archi)

    End Sub
    ''' <summary>
    ''' Deletes the selected jobs from the list and from disk. On Error Resume Next lets the work go
    ''' on when one of the .plt, .bat or .wmf files cannot be deleted.
    ''' </summary>
    Private Sub eliminar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles eliminar.Click
        'Elimina archivos

        On Error Resume Next

        Dim archi As String, archiplt As String
        Dim res As Object
        Dim i As Object
        Dim descrip As String
        Dim arwmf As String

        If lista.SelectedItems.Count < 2 Then
            If lista.SelectedIndex = -1 Or lista.Items.Count = 0 Then
                MsgBox(LeeRes("014"), MsgBoxStyle.OkOnly, LeeRes("013"))
                Exit Sub
            End If
            ' Field 0 is the title, which is shown in the confirmation prompt; field 2 is the path
            ' of the batch file.
            descrip = comas(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lista, lista.SelectedIndex), 0, vbTab)
            archi = comas(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lista, lista.SelectedIndex), 2, vbTab)
            ' The sibling file names are built by cutting the last four characters, the extension,
            ' from the batch path.
            archiplt = Mid(archi, 1, Len(archi) - 4) & ".plt"
            arwmf = Mid(archi, 1, Len(archi) - 4) & ".wmf"
            res = MsgBox(LeeRes("113") & vbLf & descrip & "?", MsgBoxStyle.YesNo, LeeRes("013"))
            If res = MsgBoxResult.No Then
                lista.Focus()
                Exit Sub
            End If
            lista.Items.RemoveAt(lista.SelectedIndex)
            Kill(archiplt)
            Kill(archi)
            Kill(arwmf)
        Else
            ' With two or more entries selected, one confirmation covers them all.
            res = MsgBox(LeeRes("114") & vbLf & LeeRes("115"), MsgBoxStyle.YesNo, LeeRes("013"))
            If res = MsgBoxResult.No Then Exit Sub
            ' Each pass deletes the files of the highest selected entry and removes it, so the
            ' indices of the entries below it stay valid.
            Do While lista.SelectedItems.Count > 0
                For i = lista.Items.Count - 1 To 0 Step -1
                    If lista.GetSelected(i) = True Then
                        archi = comas(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lista, i), 2, vbTab)
                        archiplt = Mid(archi, 1, Len(archi) - 4) & ".plt"
                        arwmf = Mid(archi, 1, Len(archi) - 4) & ".wmf"
                        Kill(archiplt)
                        Kill(archi)
                        Kill(arwmf)
                        lista.Items.RemoveAt(i)
                        Exit For
                    End If
                Next i
            Loop
        End If
        info.Items.Clear()
        lista.Focus()

    End Sub
    Private Sub m2plot_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        version.Text = "v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision

        ' Lists the jobs before cargaMensajes runs, which works because listing does not call
        ' LeeRes. A command line with no comma uses all of it as the folder.
        LeePloteos(comas(Command(), 0, ","))
        general()
    End Sub
    ''' <summary>
    ''' Fills mensajes first, because every LeeRes call below looks up its text there. It then
    ''' offers copy counts 1 to 9 and sets the captions.
    ''' </summary>
    Sub general()

        cargaMensajes()

        copias.Items.Add("1")
        copias.Items.Add("2")
        copias.Items.Add("3")
        copias.Items.Add("4")
        copias.Items.Add("5")
        copias.Items.Add("6")
        copias.Items.Add("7")
        copias.Items.Add("8")
        copias.Items.Add("9")

        Me.Text = LeeRes("107")
        eliminar.Text = LeeRes("009")
        cancelar.Text = LeeRes("106")
        comenzar.Text = LeeRes("008")

        tit1.Text = LeeRes("101")
        tit2.Text = LeeRes("102")
        tit3.Text = LeeRes("104")

    End Sub
    ''' <summary>
    ''' Message lines hold a three-character code, one separator character and then the text. For
    ''' example, a line "013 Aviso" gives "Aviso" for the code "013". The first matching line wins,
    ''' and an unknown code yields an empty string.
    ''' </summary>
    Function LeeRes(ByRef i As String) As String
        'lee un mensaje en el idioma elegido
        Dim linea As String
        Dim iniz As String
        Dim inde As Integer
        Dim arch As String

        arch = ""

        For inde = 0 To mensajes.Items.Count - 1
            linea = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(mensajes, inde)
            iniz = Mid(linea, 1, 3)
            If i = iniz Then
                arch = Mid(linea, 5)
                Exit For
            End If
        Next inde

        LeeRes = arch

    End Function
    ''' <summary>
    ''' Reads m2plotw.dat from the application folder into mensajes, one entry per line, with file
    ''' number 99.
    ''' </summary>
    Sub cargaMensajes()
        'carga mensajes en el idioma elegido

        FileOpen(99, My.Application.Info.DirectoryPath & "\m2plotw.dat", OpenMode.Input)

        Dim linea As String
        Do While Not EOF(99)
            linea = LineInput(99)
            mensajes.Items.Add(linea)
        Loop

        FileClose(99)

    End Sub

    ''' <summary>
    ''' Fills lista from the folder assigned to filebat.Path, which refreshes the files that filebat
    ''' lists.
    ''' </summary>
    Sub LeePloteos(ByRef dirplot As String)
        Dim archibat, archiplt As String, tit2, linea As String
        Dim i As Object

        filebat.Path = dirplot

        For i = 0 To filebat.Items.Count - 1
            archibat = dirplot & "\" & filebat.Items(i)
            archiplt = Mid(archibat, 1, Len(archibat) - 4) & ".plt"

            ' Files without a matching .plt are not listed.
            If Dir(archiplt) <> "" Then

                ' abrimos la version de soft del plot hp
                FileOpen(1, archibat, OpenMode.Input)
                ' The title is on the fourth line of the batch file, after its first five
                ' characters.
                linea = LineInput(1)
                linea = LineInput(1)
                linea = LineInput(1)
                tit2 = LineInput(1)
                tit2 = Mid(tit2, 6)
                FileClose(1)

                ' The two tabs leave field 1 empty, so the path ends up in field 2, where comas
                ' looks for it.
                lista.Items.Add(tit2 & vbTab & vbTab & archibat)
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Receives the batch path and fills info with lines from that batch, plus its file dates and
    ''' the .plt name, and shows a .wmf preview when one exists.
    ''' </summary>
    Sub infolist(ByRef archi As String)

        ' Muestra informacio sobre un plot seleccionado


        On Error GoTo L0


        If archi = "" Then
            Exit Sub
        End If


        Dim ver_hp As String, usermode As String, predf As String
        Dim comien As String, longi As String, pplot As String
        Dim linea9 As String, linea10 As String

        ' The batch needs at least eleven lines. Lines four to ten are shown without their first
        ' five characters, and the last four characters of line eleven are shown as the
        ' destination. Any error closes the batch and ends the routine silently.
        FileOpen(1, archi, OpenMode.Input)
        pplot = LineInput(1)
        pplot = LineInput(1)
        pplot = LineInput(1)
        ver_hp = LineInput(1)
        usermode = LineInput(1)
        predf = LineInput(1)
        comien = LineInput(1)
        longi = LineInput(1)
        linea9 = LineInput(1)
        linea10 = LineInput(1)
        pplot = LineInput(1)
        FileClose(1)

        Dim archiwmf, archiplt As String

        info.Items.Clear()
        info.Items.Add(Mid(ver_hp, 6) & ":")
        info.Items.Add(" ")
        info.Items.Add(Mid(usermode, 6))
        info.Items.Add(Mid(predf, 6))
        info.Items.Add(Mid(comien, 6))
        info.Items.Add(Mid(longi, 6))
        info.Items.Add(Mid(linea9, 6))
        info.Items.Add(Mid(linea10, 6))
        ' Both the date and the time come from the batch file's last-modified timestamp.
        info.Items.Add(LeeRes("116") & Microsoft.VisualBasic.Compatibility.VB6.Format(FileDateTime(archi), "Long Date"))
        info.Items.Add(LeeRes("117") & Microsoft.VisualBasic.Compatibility.VB6.Format(FileDateTime(archi), "Long Time"))
        info.Items.Add("Destino: " & Microsoft.VisualBasic.Right(pplot, 4))


        archiwmf = Mid(archi, 1, Len(archi) - 4) & ".wmf"
        ' Without a .wmf file, previa keeps the image of the last entry shown.
        If Dir(archiwmf) <> "" Then
            ' The bytes are read in full before the image is built, so the image keeps no handle
            ' on the .wmf file, which eliminar may later delete.
            previa.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(archiwmf)))
        End If

        archiplt = Mid(archi, 1, Len(archi) - 4) & ".plt"

        info.Items.Add(" ")
        info.Items.Add(archiplt)

        Exit Sub
L0:
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Splits tt at each XC character and returns field x, counting from 0. For example, with
    ''' "Title&lt;tab&gt;&lt;tab&gt;C:\p\a.bat" and x = 2, x becomes 3, which selects XX(3) =
    ''' "C:\p\a.bat".
    ''' </summary>
    Function comas(ByRef tt As String, ByRef x As Object, ByRef XC As String) As String
        Dim c As String, i As Object
        Dim a As Object
        ' XX runs from 0 to 10 and fields start at index 1, so at most eleven fields fit.
        Dim XX(10) As Object

        a = 1
        ' x is ByRef, so a variable passed here comes back increased by one.
        x = x + 1

        For i = 1 To Len(tt)

            c = Mid(tt, i, 1)
            If c = XC Then
                a = a + 1
            Else
                XX(a) = XX(a) + c
            End If
        Next i

        ' A field that received no characters returns whatever XX holds unset.
        comas = XX(x)

    End Function
    ''' <summary>
    ''' Shows the details of the entry last selected in lista.
    ''' </summary>
    Private Sub lista_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lista.SelectedIndexChanged
        Dim archi As String

        If lista.SelectedIndex = -1 Then Exit Sub
        archi = comas(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lista, lista.SelectedIndex), 2, vbTab)

        infolist(archi)

    End Sub
    ''' <summary>
    ''' Queued entries keep the path in field 2, so the same lookup as for lista applies.
    ''' </summary>
    Private Sub plot_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles plot.SelectedIndexChanged
        Dim archi As String

        If plot.SelectedIndex = -1 Then Exit Sub
        archi = comas(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(plot, plot.SelectedIndex), 2, vbTab)
        infolist(archi)

    End Sub
    ''' <summary>
    ''' Moves the selected queue entries back to lista; as in agregar_Click, all are copied first
    ''' and then removed from the end.
    ''' </summary>
    Private Sub quitar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles quitar.Click

        On Error GoTo L0

        Dim archi As String
        'MueveUno Plot=>Lista
        Dim i As Integer

        If plot.SelectedItems.Count = 0 Then
            If plot.SelectedIndex = -1 Then
                MsgBox(LeeRes("015"), MsgBoxStyle.OkOnly, LeeRes("013"))
                Exit Sub
            End If
            ' Dropping the first two characters removes the digit and the space, which restores
            ' the entry exactly as lista shows it.
            archi = Mid(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(plot, plot.SelectedIndex), 3)
            lista.Items.Add(archi)
            plot.Items.RemoveAt(plot.SelectedIndex)
        Else
            For i = 0 To plot.Items.Count - 1
                If plot.GetSelected(i) = True Then
                    archi = Mid(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(plot, i), 3)
                    lista.Items.Add(archi)
                End If
            Next i
            Do While plot.SelectedItems.Count > 0
                For i = plot.Items.Count - 1 To 0 Step -1
                    If plot.GetSelected(i) = True Then
                        plot.Items.RemoveAt(i)
                        Exit For
                    End If
                Next i
            Loop
            info.Items.Clear()
        End If

L0:
    End Sub

    Private Sub version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles version.Click


    End Sub
End Class
