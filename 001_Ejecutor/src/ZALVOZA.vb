' Shared helpers for the launcher: keeping a form above other windows, switching to a work folder
' and starting a command line there, and testing whether a file or folder exists. EJECUTA changes
' the drive, then the folder, and checks each change against CurDir. It runs the command only when
' both checks match. A runtime error jumps to a handler that hides the splash form and shows the
' caller's message together with the error text.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO

Module principal
'Descripción: Rotina que coloca ventana siempre visible.
'Parámetros
'   ff      Formulário que de colocar siempre arriba.
Public Const conHwndTopmost As Short = -1
Public Const conHwndNoTopmost As Short = -2
Public Const conSwpNoActivate As Short = &H10S
Public Const conSwpShowWindow As Short = &H40S
Public Const SWP_NOMOVE As Short = &H2S
Public Const SWP_NOSIZE As Short = &H1S
''' <summary>
''' NOMOVE Or NOSIZE gives &amp;H3. With it, the zero position and size arguments are ignored and
''' only the z-order changes.
''' </summary>
Public Const FLAGS As Short = SWP_NOMOVE Or SWP_NOSIZE
Public Const AppTitle As String = "ZALVOZA"

Public Declare Function SetWindowPos Lib "user32" _
(ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, _
ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, _
ByVal cy As Integer, ByVal wFlags As Integer) As Integer


Public Sub OnTop(ByRef ff As Form)
' An insert-after value of -1 places the window in the topmost band.
SetWindowPos(ff.Handle.ToInt32, conHwndTopmost, 0, 0, 0, 0, FLAGS)
End Sub

Public Sub NoOnTop(ByRef ff As Form)
' -2 takes the window out of the topmost band and leaves its position and size unchanged.
SetWindowPos(ff.Handle.ToInt32, conHwndNoTopmost, 0, 0, 0, 0, _
         FLAGS)
End Sub

Public Function EJECUTA(ByRef Obra As String, ByRef Exec As String, ByRef Mensaje As String) As Object

' Any error raised by ChDrive, ChDir or Shell jumps to Trata.
On Error GoTo Trata

Dim Disco As String
EJECUTA = True

' The drive is the first character of the path. For example, "d:\obras" gives "D".
Disco = UCase(Mid(Obra, 1, 1))
ChDrive(Disco)
' A mismatch does not leave the function. It sets the result to False, and ChDir still runs.
If UCase(Mid(CurDir, 1, 1)) <> Disco Then MsgBox("Error:" & Chr(10) & Chr(10) & "No pudo cambiarse al disco " & Disco & ".", MsgBoxStyle.Critical, AppTitle) : EJECUTA = False
ChDir(Obra)
' Trailing slashes are trimmed and case is ignored, so "D:\OBRAS\" matches "d:\obras".
If UCase(CurDir).TrimEnd("\"c, "/"c) <> UCase(Obra).TrimEnd("\"c, "/"c) Then MsgBox("Error:" & Chr(10) & Chr(10) & "No pudo cambiarse a la carpeta de la obra " & Obra & ".", MsgBoxStyle.Critical, AppTitle) : EJECUTA = False

If EJECUTA Then
    ' Shell starts the program without waiting for it. Exit Function keeps execution from falling
    ' into the handler.
    Shell(Exec, AppWinStyle.NormalFocus)
    Exit Function
End If

' Reached on a runtime error, and also by falling through when a drive or folder check set the
' result to False.
Trata:

' Hides the topmost splash so the message box is not covered by it.
SplashForm.Hide()
Application.DoEvents()
MsgBox(Mensaje & ":" & Chr(10) & Chr(10) & Err.Description & ".", MsgBoxStyle.Critical, AppTitle)
EJECUTA = False

End Function

''' <summary>
''' Matches the Win32 FILETIME layout: two 32-bit halves of one 64-bit value.
''' </summary>
Private Structure FILETIME
Dim dwLowDateTime As Integer
Dim dwHighDateTime As Integer
End Structure

Private Structure WIN32_FIND_DATA
Dim dwFileAttributes As Integer
Dim ftCreationTime As FILETIME
Dim ftLastAccessTime As FILETIME
Dim ftLastWriteTime As FILETIME
Dim nFileSizeHigh As Integer
Dim nFileSizeLow As Integer
Dim dwReserved0 As Integer
Dim dwReserved1 As Integer
''' <summary>
''' ByValArray with SizeConst makes the marshaller copy exactly 260 characters inline, as the Win32
''' structure expects.
''' </summary>
<VBFixedString(MAX_PATH), _
System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, _
SizeConst:=MAX_PATH)> Dim cFileName() As Char
<VBFixedString(14), _
System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, _
SizeConst:=14)> Dim cAlternate() As Char
End Structure

Private Const FILE_ATTRIBUTE_READONLY As Short = &H1S
Private Const FILE_ATTRIBUTE_HIDDEN As Short = &H2S
Private Const FILE_ATTRIBUTE_SYSTEM As Short = &H4S
Private Const FILE_ATTRIBUTE_DIRECTORY As Short = &H10S
Private Const FILE_ATTRIBUTE_ARCHIVE As Short = &H20S
Private Const FILE_ATTRIBUTE_NORMAL As Short = &H80S
Private Const FILE_ATTRIBUTE_TEMPORARY As Short = &H100S
Private Const FILE_ATTRIBUTE_COMPRESSED As Short = &H800S
Private Const MAX_PATH As Short = 260S

Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" _
(ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer

Private Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer

''' <summary>
''' True when the file exists.
''' </summary>
Public Function isFile(ByVal strPfad As String) As Boolean
Dim Archivo As New System.IO.FileInfo(strPfad)
' FileInfo.Exists is False for a folder, so a directory path fails this test.
If Archivo.Exists Then isFile = True _
                             Else isFile = False
End Function
''' <summary>
''' True when the folder exists, whatever its name.
''' </summary>
Public Function isDir(ByVal strPfad As String) As Boolean
Dim Carpeta As New System.IO.DirectoryInfo(strPfad)
' DirectoryInfo.Exists is False when the path names a file.
If Carpeta.Exists Then isDir = True _
                             Else isDir = False
End Function


End Module
