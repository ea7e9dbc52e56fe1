''' <summary>
''' Lists the lines of the Enhanced Client's Logs\ItemList.log; the chosen line is imported into
''' the Item Maker that opened this window (send), which stays disabled until it closes.
''' </summary>
Public Class ECItemsList
    Public send As Item_Maker = Nothing
    Private logFile As String = ""

    Private Sub ECItemsList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The same install keys as Item_Maker's Activated, which enables the menu item only when
        ' this log exists.
        Dim regKey As Microsoft.Win32.RegistryKey
        If Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8 = 32 Then
            regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
            If regKey Is Nothing Then regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Enhanced")
        Else
            regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
            If regKey Is Nothing Then regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Enhanced")
        End If
        logFile = IO.Path.Combine(regKey.GetValue("InstallDir").ToString, "Logs", "ItemList.log")
        ItemsList.Items.Clear()
        ItemsList.Items.AddRange(IO.File.ReadAllLines(logFile))
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click, ItemsList.DoubleClick
        If ItemsList.SelectedIndex < 0 Then Exit Sub
        ' ECMultiImport counts lines from 1.
        send.ECMultiImport(ItemsList.SelectedIndex + 1, logFile)
        Me.Close()
    End Sub

    Private Sub ECItemsList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        send.Enabled = True
    End Sub
End Class
