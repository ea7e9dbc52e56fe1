' Searches the item files under the Items folder for pieces of one layer that suit a race and meet
' up to five property minimums, returning the matches as a ListView built in memory. FindByProps
' reads each file's elements through BaseTools.XMLOP.ReadElement. It filters first by race, using
' the gargoyle-only and elf-only elements, and then by each filled modifier slot in order,
' dropping a file at its first failed test. The form's Load handler translates the captions and
' fills the five modifier combo boxes from MainFrm.ModList.
Imports ADODB

Public Class AutoSuitMaker
    ''' <summary>
    ''' A property name paired with the minimum value it must reach; FindByProps treats a slot with
    ''' an empty name as unused.
    ''' </summary>
    Structure modifier
        Dim modName As String
        Dim modValue As Integer
        Sub New(ByVal name As String, ByVal value As Integer)
            modName = name
            modValue = value
        End Sub
    End Structure
    ''' <summary>
    ''' The word for items, set by the language file (key Its).
    ''' </summary>
    Public Item As String
    Enum Races
        human
        elf
        gargoyle
    End Enum
    Public Sub Indicize()

    End Sub
    Public Function FindByProps(ByVal race As Races, ByVal layer As String, ByVal mod1 As modifier, ByVal mod2 As modifier, ByVal mod3 As modifier, ByVal mod4 As modifier, ByVal mod5 As modifier) As ListView
        ' Only the layer's files in Items\ are searched. If none match, the list comes back empty.
        Dim list As String() = IO.Directory.GetFiles(Application.StartupPath & "\Items\", layer & "_*.uteItem")
        Dim resultslist As New ListView
        Dim itemEX As ListViewItem 'item extracted
        Dim ext As String 'ext porp extracted
        For i As Integer = 0 To list.Length - 1
            ' The entry is the item's name: "...\Items\Head_Cap.uteItem" gives "Cap".
            itemEX = New ListViewItem(list(i).Split("\"c)(list(i).Split("\"c).Length - 1).Split("_"c)(1).Replace(".uteItem", ""))
            ext = BaseTools.XMLOP.ReadElement(list(i), MainFrm.GargoyleOnly.Replace(" ", "_"))
            ' A gargoyle search keeps only files that have the gargoyle-only element, and other
            ' races drop those files. A human search then also drops elf-only files, so an elf
            ' search sees both elf-only and general items.
            If race = Races.gargoyle And ext = "" Then
                Continue For
            ElseIf Not race = Races.gargoyle And ext <> "" Then
                Continue For
            End If
            ext = BaseTools.XMLOP.ReadElement(list(i), MainFrm.ElfOnly.Replace(" ", "_"))
            If race = Races.human And ext <> "" Then
                Continue For
            End If
            ' A slot rejects the file when its element is missing or blank. Properties that
            ' CheckIsNoValueProps reports as value-less only need to be present. Valued properties
            ' must reach the minimum and add their number as a subitem, so the columns follow the
            ' order of the valued slots. For example, with mod1 Luck at 20, "25|True" passes and
            ' shows 25, while "15|True" is dropped.
            If Not mod1.modName = "" Then
                ' Spaces become underscores because XML element names cannot contain spaces.
                ext = BaseTools.XMLOP.ReadElement(list(i), mod1.modName.Replace(" ", "_"))
                If Trim(ext) = "" Then
                    Continue For
                End If
                If Not MainFrm.CheckIsNoValueProps(mod1.modName.Replace(" ", "_")) Then
                    ' An item file holds "value|checked", for example "5|True"; the value is
                    ' converted to a number for this comparison, so non-numeric text throws. Equal
                    ' values pass, making modValue an inclusive minimum.
                    If ext.Split("|"c)(0) < mod1.modValue Then
                        Continue For
                    End If
                    itemEX.SubItems.Add(ext.Split("|"c)(0))
                End If
            End If
            ' Same test as the first slot; a file must pass every filled slot.
            If Not mod2.modName = "" Then
                ext = BaseTools.XMLOP.ReadElement(list(i), mod2.modName.Replace(" ", "_"))
                If Trim(ext) = "" Then
                    Continue For
                End If
                If Not MainFrm.CheckIsNoValueProps(mod2.modName.Replace(" ", "_")) Then
                    If ext.Split("|"c)(0) < mod2.modValue Then
                        Continue For
                    End If
                    itemEX.SubItems.Add(ext.Split("|"c)(0))
                End If
            End If
            If Not mod3.modName = "" Then
                ext = BaseTools.XMLOP.ReadElement(list(i), mod3.modName.Replace(" ", "_"))
                If Trim(ext) = "" Then
                    Continue For
                End If
                If Not MainFrm.CheckIsNoValueProps(mod3.modName.Replace(" ", "_")) Then
                    If ext.Split("|"c)(0) < mod3.modValue Then
                        Continue For
                    End If
                    itemEX.SubItems.Add(ext.Split("|"c)(0))
                End If
            End If
            If Not mod4.modName = "" Then
                ext = BaseTools.XMLOP.ReadElement(list(i), mod4.modName.Replace(" ", "_"))
                If Trim(ext) = "" Then
                    Continue For
                End If
                If Not MainFrm.CheckIsNoValueProps(mod4.modName.Replace(" ", "_")) Then
                    If ext.Split("|"c)(0) < mod4.modValue Then
                        Continue For
                    End If
                    itemEX.SubItems.Add(ext.Split("|"c)(0))
                End If
            End If
            If Not mod5.modName = "" Then
                ext = BaseTools.XMLOP.ReadElement(list(i), mod5.modName.Replace(" ", "_"))
                If Trim(ext) = "" Then
                    Continue For
                End If
                If Not MainFrm.CheckIsNoValueProps(mod5.modName.Replace(" ", "_")) Then
                    If ext.Split("|"c)(0) < mod5.modValue Then
                        Continue For
                    End If
                    itemEX.SubItems.Add(ext.Split("|"c)(0))
                End If
            End If
            ' Reached only when the race test and every filled slot passed.
            resultslist.Items.Add(itemEX)
        Next
        Return resultslist
    End Function

    Private Sub AutoSuitMaker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)
        ' Each of the five combo boxes receives every ModList entry as text, in list order, after
        ' the language has been applied.
        For Each m As ComboBox In {Mod1, Mod2, Mod3, Mod4, Mod5}
            For i As Integer = 0 To MainFrm.ModList.Items.Count - 1
                m.Items.Add(MainFrm.ModList.Items(i).ToString)
            Next
        Next
    End Sub
    
End Class
