' Wraps Win32 calls for window placement and credential checks, and filters a ListView by prefix.
' SetWindowPos converts Long handles to IntPtr before calling the native export, and the WindowPos
' and WindowFlags values are meant for its insert-after and flags arguments. IsNTPasswordValid
' asks LogonUser for an interactive logon token and judges success by whether a token came back.
' GrumoBinario treats a hidden ListView as a sorted master copy and fills a visible one with
' clones of the rows whose chosen column begins with the filter.
Imports System.Runtime.InteropServices

Public Class Utility
    Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Long)
    Private Declare Auto Function LogonUser Lib "advapi32.dll" Alias "LogonUser" (ByVal lpszUsername As String, ByVal lpszDomain As String, ByVal lpszPassword As String, ByVal dwLogonType As LogonType, ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Integer
    Private Declare Auto Function CloseHandle Lib "kernel32.dll" (ByVal hObject As IntPtr) As Boolean

    <DllImport("user32.dll", EntryPoint:="FindWindow")>
    Public Shared Function FindWindow(ByVal strClassName As String, ByVal strWindowName As String) As Int32
    End Function

    <DllImport("user32.dll", EntryPoint:="SetWindowPos", SetLastError:=True)>
    Private Shared Function SetWindowPosNative(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInt32) As Boolean
    End Function

    ''' <summary>
    ''' Widening the handles through New IntPtr lets callers pass plain numbers such as
    ''' WindowPos.TopMost (-1) as hWndInsertAfter.
    ''' </summary>
    Public Shared Function SetWindowPos(ByVal hWnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInt32) As Boolean
        Return SetWindowPosNative(New IntPtr(hWnd), New IntPtr(hWndInsertAfter), X, Y, cx, cy, uFlags)
    End Function

    Public Enum WindowPos
        Top = 0
        TopMost = -1
        NoTopMost = -2
        Bottom = 1
    End Enum

    Public Enum WindowFlags
        SWP_NOSIZE = &H1
        SWP_NOMOVE = &H2
        SWP_NOZORDER = &H4
        SWP_NOREDRAW = &H8
        SWP_NOACTIVATE = &H10
        SWP_FRAMECHANGED = &H20
        SWP_SHOWWINDOW = &H40
        SWP_HIDEWINDOW = &H80
        SWP_NOCOPYBITS = &H100
        SWP_NOOWNERZORDER = &H200
        SWP_NOSENDCHANGING = &H400
    End Enum

    Public Enum LogonType
        LOGON32_LOGON_INTERACTIVE = 2
        LOGON32_LOGON_NETWORK = 3
        LOGON32_LOGON_BATCH = 4
        LOGON32_LOGON_SERVICE = 5
        LOGON32_LOGON_UNLOCK = 7
        LOGON32_LOGON_NETWORK_CLEARTEXT = 8
        LOGON32_LOGON_NEW_CREDENTIALS = 9
    End Enum

    ''' <summary>
    ''' Domain defaults to empty, and the provider argument 0 selects the default logon provider.
    ''' </summary>
    Public Shared Function IsNTPasswordValid(ByVal Username As String, ByVal Password As String, Optional ByVal Domain As String = "") As Boolean
        Dim phToken As New IntPtr()
        LogonUser(Username, Domain, Password, LogonType.LOGON32_LOGON_INTERACTIVE, 0, phToken)
        CloseHandle(phToken)
        ' Success is read from the token rather than from LogonUser's return value: a nonzero
        ' handle means the credentials were accepted.
        If (phToken.ToInt32 <> 0) Then
            IsNTPasswordValid = True
        Else
            IsNTPasswordValid = False
        End If
    End Function
    ''' <summary>
    ''' listaSegreta must be sorted ascending, case-insensitively, on column Subitem, or the binary
    ''' search can miss matching rows. lista is cleared first and receives clones, so the master
    ''' rows are never moved out of listaSegreta.
    ''' </summary>
    Public Shared Sub GrumoBinario(lista As ListView, listaSegreta As ListView, ByVal Subitem As Integer, ByVal filtro As String)
        lista.Items.Clear()
        filtro = filtro.ToLower
        If filtro <> "" Then
            Dim found As Boolean
            Dim medianIndex As Integer
            Dim lowerBound As Integer
            Dim upperBound As Integer
            Dim foundIndex As Integer
            Dim firstIndex As Integer
            medianIndex = 0
            lowerBound = 0
            upperBound = listaSegreta.Items.Count - 1
            found = False
            foundIndex = -1
            Do While lowerBound <= upperBound 'perchè <= ?

                ' The division yields a Double that is rounded when it is stored, so with bounds 0
                ' and 3 the midpoint 1.5 becomes 2.
                medianIndex = (lowerBound + upperBound) / 2 ' medianIndex should be int
                'if found 
                If listaSegreta.Items(medianIndex).SubItems(Subitem).Text.ToLower.StartsWith(filtro) Then
                    found = True
                    foundIndex = medianIndex
                    Exit Do
                ElseIf String.Compare(listaSegreta.Items(medianIndex).SubItems(Subitem).Text.ToLower, filtro, True) > 0 Then
                    upperBound = medianIndex - 1
                ElseIf String.Compare(listaSegreta.Items(medianIndex).SubItems(Subitem).Text.ToLower, filtro, True) < 0 Then
                    lowerBound = medianIndex + 1
                End If
            Loop
            If found Then
                '//fashion gestore del trovato - inizio
                firstIndex = foundIndex
                ' Sorted order keeps all prefix matches contiguous, so stepping back until a
                ' mismatch finds the first of them.
                Do While foundIndex >= 0
                    If listaSegreta.Items(foundIndex).SubItems(Subitem).Text.ToLower.StartsWith(filtro) Then
                        firstIndex = foundIndex
                    Else
                        Exit Do
                    End If
                    foundIndex -= 1
                Loop
                foundIndex = firstIndex
                ' Copies the contiguous run forward from the first match, stopping at the first
                ' row that no longer starts with the filter or at the end of the list.
                Do While foundIndex <= listaSegreta.Items.Count - 1
                    If listaSegreta.Items(foundIndex).SubItems(Subitem).Text.ToLower.StartsWith(filtro) Then
                        lista.Items.Add(listaSegreta.Items(foundIndex).Clone)
                    Else
                        Exit Do
                    End If
                    foundIndex += 1
                Loop
                '//fashion gestore del trovato - fine
            End If
        Else
            ' An empty filter shows every row of the master list.
            For i As Integer = 0 To listaSegreta.Items.Count - 1
                lista.Items.Add(listaSegreta.Items(i).Clone)
            Next
            Exit Sub
        End If
    End Sub
End Class
