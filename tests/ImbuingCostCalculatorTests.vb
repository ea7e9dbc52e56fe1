Imports System.Reflection
Imports Imbuing_Cost_Calculator

Public Class ImbuingCostCalculatorTests
    Shared log As New System.Text.StringBuilder
    <Fact>
    Public Sub Probe()
        log.AppendLine("startup=" & Application.StartupPath & " cwd=" & Environment.CurrentDirectory & " culture=" & Globalization.CultureInfo.CurrentCulture.Name) : File.WriteAllText("/tmp/h4probe.txt", log.ToString())
        Dim forms = GetType(MainFrm).Assembly.GetType("Imbuing_Cost_Calculator.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim t As MainFrm = forms.MainFrm
        Dim n = 0
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                n += 1
                                For Each f As Form In Application.OpenForms
                                    log.AppendLine("tick " & n & " " & f.GetType.FullName & " modal=" & f.Modal & " text=" & f.Text) : File.WriteAllText("/tmp/h4probe.txt", log.ToString())
                                    If f IsNot t Then
                                        f.DialogResult = DialogResult.OK
                                    End If
                                Next
                                If n > 8 Then tm.Stop()
                            End Sub
        tm.Start()
        t.Show()
        log.AppendLine("shown") : File.WriteAllText("/tmp/h4probe.txt", log.ToString())
        Dim ofd As OpenFileDialog = t.GetType.GetProperty("OFD", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(t)
        ofd.FileName = "/tmp/h4play/d/a.xml"
        Dim r = ofd.ShowDialog()
        log.AppendLine("ofd result " & r.ToString & " file=" & ofd.FileName) : File.WriteAllText("/tmp/h4probe.txt", log.ToString())
        r = MessageBox.Show("x", "y", MessageBoxButtons.YesNoCancel)
        log.AppendLine("msg result " & r.ToString) : File.WriteAllText("/tmp/h4probe.txt", log.ToString())
        tm.Stop()
        File.WriteAllText("/tmp/h4probe.txt", log.ToString())
    End Sub
End Class
