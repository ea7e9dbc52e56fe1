Imports System.Data.OleDb
Imports System.Xml
Imports BaseTools
Imports Zennodex.IO
Imports UO_Template_Editor.PC
Partial Public Class MainFrm
    Inherits Form

    ''' <summary>
    ''' Pushes the texts of the chosen language file onto the interface. With no argument it does a
    ''' full pass over the main window, the default instances of the tool windows and the shared
    ''' text fields. With a form it refreshes only that form, so a window created after the full
    ''' pass can be translated by itself. Most texts are looked up by the control's Name, so
    ''' renaming a control in the designer changes the key it asks the language file for.
    ''' </summary>
    Public Sub applyLanguage(Optional ByVal translate As Object = Nothing)
        ' Paired with wait(True) at the end. Nothing in between sits inside Try/Finally, so an
        ' exception from any lookup or index below skips that second call.
        wait(False)
        ' English is the default. Every path that does not accept a localized file reads from this
        ' one.
        Dim languageFile As String = IO.Path.Combine(Application.StartupPath, "language.en.xml")
        ' The language is taken from the operating system only when none is set yet. A value
        ' already stored wins, and later calls keep it. InstalledUICulture is the language Windows
        ' was installed with. A German install gives "de", which points to "language.de.xml" in
        ' the startup folder.
        If systemLanguage = "" Then systemLanguage = My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName
        ' systemLanguage here holds either the value stored before this call or the two-letter
        ' code just taken from Windows. .NET gives that code in lower case, such as "fr" or "ja",
        ' so it is compared as it stands.
        Select Case systemLanguage
            ' English needs no lookup; the default path stands.
            Case "", "en"
            ' Any code other than "" and "en" lands here. For "fr" the candidate file is
            ' "language.fr.xml" beside the executable. The same path is built three times below
            ' from the same parts, so all three must stay in step if the naming pattern changes.
            Case Else
                ' A localized file is used only if it exists in the startup folder and passes the
                ' version check below. Otherwise English stays.
                If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "language." + systemLanguage + ".xml")) Then
                    ' The file's Version element must equal version or languageVersion. Any other
                    ' value leaves the English file in use.
                    Select Case ReadElement(IO.Path.Combine(Application.StartupPath, "language." + systemLanguage + ".xml"), "Version")
                        ' Both values are compared with what ReadElement returns for the Version
                        ' key. The first matching Case value selects the branch, and there is no
                        ' Case Else, so a mismatch leaves languageFile on the English path set
                        ' above.
                        Case version, languageVersion
                            ' From here on, every ReadElement call in both branches is given this
                            ' one path, so all texts of a pass come from the same file.
                            languageFile = IO.Path.Combine(Application.StartupPath, "language." + systemLanguage + ".xml")
                    End Select
                End If
        End Select


        ' Counter for the PetLines loop, used in the full pass and again in the MainFrm branch.
        Dim i As Integer
        ' Runs from 1 to 16 in the slot rename loop of the full pass and is not used elsewhere.
        Dim lblCounter As Integer
        ' Counter for the PetLines2 loops that fill a Pet_Maker property list, in the full pass
        ' and in the Pet_Maker branch.
        Dim j As Integer
        ' Holds the Mypet row just added, so its subitems and font can be set before the next row
        ' is added.
        Dim temp2 As ListViewItem
        ' Holds the Pet_Maker property row just added, for the same purpose as temp2.
        Dim temp3 As ListViewItem

        ' Reused for three strings in the full pass: the PetLines text, then the PetLines2 text,
        ' then the slot text from before the pass. Each use ends before the next one overwrites
        ' it, so the order of those blocks matters.
        Dim temp As String

        ' Nothing means the full pass. The Else branch handles one form at a time and re-reads
        ' only part of the keys. Texts that the full pass stores in fields, such as skill names,
        ' TwoHanded and the resist abbreviations, are used there as they stand.
        If translate Is Nothing Then
            ' The key is the control's Name. The tool-window File and Exit menus below reuse the
            ' main window's keys, so one entry in the language file serves all of them. Referring
            ' to a form by its class name goes through its default instance, and Visual Basic
            ' creates that instance if it does not exist yet. The full pass therefore brings every
            ' listed tool window into existence.
            FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            ' Main-window menus read a key equal to their designer Name. For this item the key is
            ' "EditItemToolStripMenuItem" for as long as the Name stays unchanged.
            EditItemToolStripMenuItem.Text = ReadElement(languageFile, EditItemToolStripMenuItem.Name)
            ' These two menu items read NEWtext and NONEtext, the same keys the NEWtext and
            ' NONEtext fields get further down.
            NewItemToolStripMenuItem.Text = ReadElement(languageFile, "NEWtext")
            ' These two keys are literal strings, so renaming the menu items in the designer does
            ' not change what they look up, unlike the lines around them.
            RemoveToolStripMenuItem.Text = ReadElement(languageFile, "NONEtext")
            'ITEMMAKER
            Item_Maker.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'PETMAKER
            Pet_Maker.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'ITEMSETMAKER
            Item_Set_Maker.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'CLEANER
            Cleaner.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'SKILLTRAINING
            Skill_Training.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'BESTIARY
            Bestiary.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'CHAMPIONS
            Champions.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
            'collector library
            collectorlibrary.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)


            ' Info's exit is a button, ExitBt, that shares the Exit key with the menus.
            ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            ' Every tool window's Exit item is set from the main window's Exit key. One
            ' translation in the file therefore shows on every window listed here.
            Item_Maker.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            Pet_Maker.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            Item_Set_Maker.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            Cleaner.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            ' ExitBt is a control on Info and not a menu item, but its text is set from the same
            ' Exit key.
            Info.ExitBt.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            Skill_Training.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            Bestiary.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            Champions.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
            collectorlibrary.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

            ' The Tools menu and its items follow. Each reads its own Name as key, so the language
            ' file needs one entry per item name.
            ToolsToolStripMenuItem.Text = ReadElement(languageFile, ToolsToolStripMenuItem.Name)
            ImportCharacterToolStripMenuItem.Text = ReadElement(languageFile, ImportCharacterToolStripMenuItem.Name)
            ExportCharacterToolStripMenuItem.Text = ReadElement(languageFile, ExportCharacterToolStripMenuItem.Name)
            SaveCurrentCharacterToolStripMenuItem.Text = ReadElement(languageFile, SaveCurrentCharacterToolStripMenuItem.Name)
            ' NewCharMenu does not follow the ToolStripMenuItem naming but works the same way: its
            ' Name, "NewCharMenu", is the key.
            NewCharMenu.Text = ReadElement(languageFile, NewCharMenu.Name)
            UOHeraldToolStripMenuItem.Text = ReadElement(languageFile, UOHeraldToolStripMenuItem.Name)
            UOJapanToolStripMenuItem.Text = ReadElement(languageFile, UOJapanToolStripMenuItem.Name)
            LoadCharacterToolStripMenuItem.Text = ReadElement(languageFile, LoadCharacterToolStripMenuItem.Name)
            LoadRecentCharacterToolStripMenuItem.Text = ReadElement(languageFile, LoadRecentCharacterToolStripMenuItem.Name)
            ' The ItemMakerToolStripMenuItem key is read again a few lines down for the Item_Maker
            ' window title, so both show the same text.
            ItemMakerToolStripMenuItem.Text = ReadElement(languageFile, ItemMakerToolStripMenuItem.Name)
            PasswordsGeneratorToolStripMenuItem.Text = ReadElement(languageFile, PasswordsGeneratorToolStripMenuItem.Name)
            ImportUOAssistItemStreamToolStripMenuItem.Text = ReadElement(languageFile, ImportUOAssistItemStreamToolStripMenuItem.Name)




            ' Window title and menu entry share one key, so after a full pass the default
            ' Item_Maker window's title matches the menu text. Item_Set_Maker, Pet_Maker and
            ' Cleaner below follow the same pattern with their own menu keys.
            Item_Maker.Text = ReadElement(languageFile, ItemMakerToolStripMenuItem.Name)
            ItemSetMakerToolStripMenuItem.Text = ReadElement(languageFile, ItemSetMakerToolStripMenuItem.Name)
            Item_Set_Maker.Text = ReadElement(languageFile, ItemSetMakerToolStripMenuItem.Name)
            PetMakerToolStripMenuItem.Text = ReadElement(languageFile, PetMakerToolStripMenuItem.Name)
            Pet_Maker.Text = ReadElement(languageFile, PetMakerToolStripMenuItem.Name)
            CleanerToolStripMenuItem.Text = ReadElement(languageFile, CleanerToolStripMenuItem.Name)
            ' Cleaner's title comes from the CleanerToolStripMenuItem key, read on the line above
            ' for the menu item as well.
            Cleaner.Text = ReadElement(languageFile, CleanerToolStripMenuItem.Name)

            ' Stored as strings and not put on a control here. The same enableEdit and disableEdit
            ' keys also feed Bestiary, Champions and PeerlessKey.
            Skill_Training.enableEdit = ReadElement(languageFile, "enableEdit")
            Skill_Training.disableEdit = ReadElement(languageFile, "disableEdit")
            ' Skill_Training's save item reads the key named after its own Name, looked up through
            ' the default instance.
            Skill_Training.SaveCurrentBeastToolStripMenuItem.Text = ReadElement(languageFile, Skill_Training.SaveCurrentBeastToolStripMenuItem.Name)
            InfoToolStripMenuItem.Text = ReadElement(languageFile, InfoToolStripMenuItem.Name)
            ' Info's title uses the Info menu key. The Info branch further down does the same for
            ' a single Info instance.
            Info.Text = ReadElement(languageFile, InfoToolStripMenuItem.Name)

            ' Third-party, collectors and bestiary menu entries each read their own Name as key.
            ThirdPartyToolsToolStripMenuItem.Text = ReadElement(languageFile, ThirdPartyToolsToolStripMenuItem.Name)
            CollectorsLibraryToolStripMenuItem.Text = ReadElement(languageFile, CollectorsLibraryToolStripMenuItem.Name)
            BestiaryToolStripMenuItem.Text = ReadElement(languageFile, BestiaryToolStripMenuItem.Name)

            ' Item_Maker's own menu items are read through its default instance and each uses its
            ' own Name as key. The Item_Maker branch sets the same items on the instance it is
            ' given.
            Item_Maker.NewItemToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.NewItemToolStripMenuItem.Name)
            Item_Maker.SaveCurrentItemToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.SaveCurrentItemToolStripMenuItem.Name)
            Item_Maker.LoadItemToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.LoadItemToolStripMenuItem.Name)
            Item_Maker.MaterialsBonusReferenceToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.MaterialsBonusReferenceToolStripMenuItem.Name)
            Item_Maker.AdvancedToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.AdvancedToolStripMenuItem.Name)
            Item_Maker.WeaponsLibraryToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.WeaponsLibraryToolStripMenuItem.Name)
            ' ECItemImportToolStripMenuItem1 and ECItemImportToolStripMenuItem are two separate
            ' items with separate Names, so the language file needs an entry for each.
            Item_Maker.ECItemImportToolStripMenuItem1.Text = ReadElement(languageFile, Item_Maker.ECItemImportToolStripMenuItem1.Name)
            Item_Maker.ECItemImportToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ECItemImportToolStripMenuItem.Name)
            Item_Maker.ImportItemFromAListToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ImportItemFromAListToolStripMenuItem.Name)


            ' Item_Set_Maker's New, Save and Load items each read their own Name as key.
            Item_Set_Maker.NewSetToolStripMenuItem.Text = ReadElement(languageFile, Item_Set_Maker.NewSetToolStripMenuItem.Name)
            Item_Set_Maker.SaveCurrentSetToolStripMenuItem.Text = ReadElement(languageFile, Item_Set_Maker.SaveCurrentSetToolStripMenuItem.Name)
            Item_Set_Maker.LoadSetToolStripMenuItem.Text = ReadElement(languageFile, Item_Set_Maker.LoadSetToolStripMenuItem.Name)


            ' Pet_Maker's New, Save and Load items each read their own Name as key.
            Pet_Maker.NewPetToolStripMenuItem.Text = ReadElement(languageFile, Pet_Maker.NewPetToolStripMenuItem.Name)
            Pet_Maker.SaveCurrentPetToolStripMenuItem.Text = ReadElement(languageFile, Pet_Maker.SaveCurrentPetToolStripMenuItem.Name)
            Pet_Maker.LoadPetToolStripMenuItem.Text = ReadElement(languageFile, Pet_Maker.LoadPetToolStripMenuItem.Name)

            ' These are the same two keys as for Skill_Training. Each window stores its own copy,
            ' so a window that later gets a single-form refresh can change its copy without
            ' touching the others.
            Bestiary.enableEdit = ReadElement(languageFile, "enableEdit")
            Bestiary.disableEdit = ReadElement(languageFile, "disableEdit")

            ' Bestiary menu items each read their own Name. The Bestiary branch below uses these
            ' default-instance Names as keys for a single instance.
            Bestiary.NewBeastToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.NewBeastToolStripMenuItem.Name)
            Bestiary.SaveCurrentBeastToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.SaveCurrentBeastToolStripMenuItem.Name)
            Bestiary.AdvancedToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.AdvancedToolStripMenuItem.Name)
            Bestiary.TamingTableToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.TamingTableToolStripMenuItem.Name)
            Bestiary.ChampionSpawnTableToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.ChampionSpawnTableToolStripMenuItem.Name)
            Bestiary.SlayersTableToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.SlayersTableToolStripMenuItem.Name)
            Bestiary.PeerlessKeyGuideToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.PeerlessKeyGuideToolStripMenuItem.Name)

            ' Champions keeps its own copy of the enable and disable texts.
            Champions.enableEdit = ReadElement(languageFile, "enableEdit")
            Champions.disableEdit = ReadElement(languageFile, "disableEdit")

            ' Champions New and Save items each read their own Name as key.
            Champions.NewChampionToolStripMenuItem.Text = ReadElement(languageFile, Champions.NewChampionToolStripMenuItem.Name)
            Champions.SaveCurrentChampionToolStripMenuItem.Text = ReadElement(languageFile, Champions.SaveCurrentChampionToolStripMenuItem.Name)

            ' PeerlessKey keeps its own copy of the enable and disable texts, as the PeerlessKey
            ' branch also sets on a single instance.
            PeerlessKey.enableEdit = ReadElement(languageFile, "enableEdit")
            PeerlessKey.disableEdit = ReadElement(languageFile, "disableEdit")

            ' PeerlessKey New and Save items each read their own Name as key.
            PeerlessKey.NewPeerlessToolStripMenuItem.Text = ReadElement(languageFile, PeerlessKey.NewPeerlessToolStripMenuItem.Name)
            PeerlessKey.SaveCurrentPeerlessToolStripMenuItem.Text = ReadElement(languageFile, PeerlessKey.SaveCurrentPeerlessToolStripMenuItem.Name)

            ' collectorlibrary's menu items each read their own Name. The collectorlibrary branch
            ' sets this same set of items on one instance.
            collectorlibrary.ResetMyCollectionToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.ResetMyCollectionToolStripMenuItem.Name)
            collectorlibrary.NewCategoryToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.NewCategoryToolStripMenuItem.Name)
            collectorlibrary.EditCategoryToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.EditCategoryToolStripMenuItem.Name)
            collectorlibrary.LinkAnItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.LinkAnItemToolStripMenuItem.Name)
            collectorlibrary.RemoveCategoryToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.RemoveCategoryToolStripMenuItem.Name)
            collectorlibrary.PutInMyCollectionToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.PutInMyCollectionToolStripMenuItem.Name)
            collectorlibrary.PartialOwnedToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.PartialOwnedToolStripMenuItem.Name)
            collectorlibrary.RemoveFromMyCollectionToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.RemoveFromMyCollectionToolStripMenuItem.Name)
            collectorlibrary.NotOwnedToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.NotOwnedToolStripMenuItem.Name)

            ' These three are stored as strings on the default collectorlibrary instance and not
            ' shown on a control here. The collectorlibrary branch sets the same three on the
            ' instance it is given.
            collectorlibrary.ShowAll = ReadElement(languageFile, "ShowAll")
            collectorlibrary.ShowMyCollection = ReadElement(languageFile, "ShowMyCollection")
            collectorlibrary.HideMyCollection = ReadElement(languageFile, "HideMyCollection")


            ' The list window's title reuses the Item Maker's import-from-list menu key.
            ECItemsList.Text = ReadElement(languageFile, Item_Maker.ImportItemFromAListToolStripMenuItem.Name)

            ' CharNameLbl and the avatar menu items below are main-window controls. The MainFrm
            ' branch refreshes them too.
            CharNameLbl.Text = ReadElement(languageFile, CharNameLbl.Name)
            ChangeAvatarToolStripMenuItem.Text = ReadElement(languageFile, ChangeAvatarToolStripMenuItem.Name)
            SaveAsToolStripMenuItem.Text = ReadElement(languageFile, SaveAsToolStripMenuItem.Name)
            ' RemoveToolStripMenuItem1 is distinct from RemoveToolStripMenuItem. That one reads
            ' the NONEtext key, while this one reads its own Name.
            RemoveToolStripMenuItem1.Text = ReadElement(languageFile, RemoveToolStripMenuItem1.Name)

            ' Damage, stamina and spell labels, each keyed by its own Name. The MainFrm branch
            ' repeats this block in the same order.
            lblTotalDI.Text = ReadElement(languageFile, lblTotalDI.Name)
            lblcappedDI.Text = ReadElement(languageFile, lblcappedDI.Name)
            lblStaminaTestbar.Text = ReadElement(languageFile, lblStaminaTestbar.Name)
            lblSwingDelay.Text = ReadElement(languageFile, lblSwingDelay.Name)
            MeddableMR.Text = ReadElement(languageFile, MeddableMR.Name)
            NONMeddableMR.Text = ReadElement(languageFile, NONMeddableMR.Name)
            passiveMagerySpelldamagelbl.Text = ReadElement(languageFile, passiveMagerySpelldamagelbl.Name)
            passiveMysticismpelldamagelbl.Text = ReadElement(languageFile, passiveMysticismpelldamagelbl.Name)
            lblspellsuccesstitle.Text = ReadElement(languageFile, lblspellsuccesstitle.Name)
            ' Headers of the spell success area. Each label reads its own Name, so lblskill,
            ' lblspell, lblsuccess and lblmana need four separate entries.
            lblskill.Text = ReadElement(languageFile, lblskill.Name)
            lblspell.Text = ReadElement(languageFile, lblspell.Name)
            lblsuccess.Text = ReadElement(languageFile, lblsuccess.Name)
            lblmana.Text = ReadElement(languageFile, lblmana.Name)

            ' The three spell damage lists share the SPELL and DAMAGE keys for their first two
            ' headers.
            MagerySDI.Columns(0).Text = ReadElement(languageFile, "SPELL")
            SpellweavingSDI.Columns(0).Text = ReadElement(languageFile, "SPELL")
            MysticismSDI.Columns(0).Text = ReadElement(languageFile, "SPELL")
            ' Column 1 of each of the three lists gets the DAMAGE header. Each list needs at least
            ' two columns, or indexing past the last one throws.
            MagerySDI.Columns(1).Text = ReadElement(languageFile, "DAMAGE")
            SpellweavingSDI.Columns(1).Text = ReadElement(languageFile, "DAMAGE")
            MysticismSDI.Columns(1).Text = ReadElement(languageFile, "DAMAGE")

            ' Group captions, each keyed by its group's Name.
            grpCombat.Text = ReadElement(languageFile, grpCombat.Name)
            grpMagic.Text = ReadElement(languageFile, grpMagic.Name)
            grpHealing.Text = ReadElement(languageFile, grpHealing.Name)
            grpVeterinary.Text = ReadElement(languageFile, grpVeterinary.Name)
            grpFireHorn.Text = ReadElement(languageFile, grpFireHorn.Name)


            ' Many healing and veterinary labels come in pairs whose Names end in H and V. Each
            ' still reads its own key, so the language file needs an entry for both halves of each
            ' pair.
            lblPVP.Text = ReadElement(languageFile, lblPVP.Name)
            lblPVM.Text = ReadElement(languageFile, lblPVM.Name)
            lblVet.Text = ReadElement(languageFile, lblVet.Name)
            lblHeal.Text = ReadElement(languageFile, lblHeal.Name)
            lblDamHeal.Text = ReadElement(languageFile, lblDamHeal.Name)
            lblDamVet.Text = ReadElement(languageFile, lblDamVet.Name)
            lblSuccessHeal.Text = ReadElement(languageFile, lblSuccessHeal.Name)
            lblSuccessVet.Text = ReadElement(languageFile, lblSuccessVet.Name)
            lblHealselftime.Text = ReadElement(languageFile, lblHealselftime.Name)
            lblhealothertime.Text = ReadElement(languageFile, lblhealothertime.Name)
            lblVetTime.Text = ReadElement(languageFile, lblVetTime.Name)
            lblLessH.Text = ReadElement(languageFile, lblLessH.Name)
            lblLessV.Text = ReadElement(languageFile, lblLessV.Name)
            lblPoisH.Text = ReadElement(languageFile, lblPoisH.Name)
            lblPoisV.Text = ReadElement(languageFile, lblPoisV.Name)
            lblGpoisH.Text = ReadElement(languageFile, lblGpoisH.Name)
            lblGpoisV.Text = ReadElement(languageFile, lblGpoisV.Name)
            lblDpoisH.Text = ReadElement(languageFile, lblDpoisH.Name)
            lblDpoisV.Text = ReadElement(languageFile, lblDpoisV.Name)
            lblLpoisH.Text = ReadElement(languageFile, lblLpoisH.Name)
            lblLpoisV.Text = ReadElement(languageFile, lblLpoisV.Name)
            lblcressH.Text = ReadElement(languageFile, lblcressH.Name)
            lblcressV.Text = ReadElement(languageFile, lblcressV.Name)

            ' Combat labels, each keyed by its own Name.
            lbldamage.Text = ReadElement(languageFile, lbldamage.Name)
            lblEnemyCombat.Text = ReadElement(languageFile, lblEnemyCombat.Name)
            lblenemyDCI.Text = ReadElement(languageFile, lblenemyDCI.Name)
            lblenemyHCI.Text = ReadElement(languageFile, lblenemyHCI.Name)
            lblChanceGetHit.Text = ReadElement(languageFile, lblChanceGetHit.Name)
            lblchancehit.Text = ReadElement(languageFile, lblchancehit.Name)

            ' ShardLbl is set only in this full pass. The MainFrm branch starts its matching block
            ' at StrLBL.
            ShardLbl.Text = ReadElement(languageFile, ShardLbl.Name)
            StrLBL.Text = ReadElement(languageFile, StrLBL.Name)
            DexLBL.Text = ReadElement(languageFile, DexLBL.Name)
            IntLBL.Text = ReadElement(languageFile, IntLBL.Name)
            SoulstonesLBL.Text = ReadElement(languageFile, SoulstonesLBL.Name)
            StatLabel.Text = ReadElement(languageFile, StatLabel.Name)
            SkillLabel.Text = ReadElement(languageFile, SkillLabel.Name)
            lblremaining.Text = ReadElement(languageFile, lblremaining.Name)
            ' The HPlbl, staminaLbl, ManaLbl, StrLBL, DexLBL and IntLBL keys are read again as
            ' literal strings for the Bestiary stat rows. Renaming one of these labels in the
            ' designer would make the two lookups use different keys.
            HPlbl.Text = ReadElement(languageFile, HPlbl.Name)
            staminaLbl.Text = ReadElement(languageFile, staminaLbl.Name)
            ManaLbl.Text = ReadElement(languageFile, ManaLbl.Name)
            WeightLBL.Text = ReadElement(languageFile, WeightLBL.Name)
            SkillTableLbl.Text = ReadElement(languageFile, SkillTableLbl.Name)
            ' The two import labels read their own Names as keys.
            UOAImport.Text = ReadElement(languageFile, UOAImport.Name)
            ECImport.Text = ReadElement(languageFile, ECImport.Name)
            lbltotalspelldamage.Text = ReadElement(languageFile, lbltotalspelldamage.Name)
            lblArcaneCircle.Text = ReadElement(languageFile, lblArcaneCircle.Name)
            QuickSearchLbl.Text = ReadElement(languageFile, QuickSearchLbl.Name)
            ' AlreadyApplied and SelectOne are main-window controls refreshed again in the MainFrm
            ' branch.
            AlreadyApplied.Text = ReadElement(languageFile, AlreadyApplied.Name)
            SelectOne.Text = ReadElement(languageFile, SelectOne.Name)

            'CLEANER
            CleanerTypes = New List(Of String)
            ' Split on '|', one entry per piece in file order. "A|B|C" gives three entries, and an
            ' empty string gives one empty entry. A new list replaces the old one.
            CleanerTypes.AddRange(ReadElement(languageFile, "CleanerTypes").Split("|"c))

            ' Rebuilt on every full pass, and the index follows the order of the Add calls. The
            ' order is Head 0, Ears 1, Neck 2, Talisman 3, Shirt 4, Sash 5, Armor 6, Robe 7, Cloak
            ' 8, Belt 9, Arms 10, Gloves 11, Ring 12, Bracelet 13, Weapon 14, Shield 15, Pants 16,
            ' Skirt 17, Shoes 18, Instrument 19 and Decorative 20. Inserting or moving a line
            ' shifts every later index.
            langLayers = New List(Of String)

            HeadLbl.Text = ReadElement(languageFile, HeadLbl.Name)
            ' Each layer name is copied from the label just set, so the list and the labels on
            ' screen hold the same text.
            langLayers.Add(HeadLbl.Text)
            ' EarsLbl's new text becomes langLayers(1). Each following pair adds the next index in
            ' the same way.
            EarsLbl.Text = ReadElement(languageFile, EarsLbl.Name)
            langLayers.Add(EarsLbl.Text)
            NeckLbl.Text = ReadElement(languageFile, NeckLbl.Name)
            langLayers.Add(NeckLbl.Text)
            TalismanLbl.Text = ReadElement(languageFile, TalismanLbl.Name)
            langLayers.Add(TalismanLbl.Text)
            ShirtLbl.Text = ReadElement(languageFile, ShirtLbl.Name)
            langLayers.Add(ShirtLbl.Text)
            SashLbl.Text = ReadElement(languageFile, SashLbl.Name)
            langLayers.Add(SashLbl.Text)
            ' ArmorLbl's text becomes langLayers(6).
            ArmorLbl.Text = ReadElement(languageFile, ArmorLbl.Name)
            langLayers.Add(ArmorLbl.Text)
            RobeLbl.Text = ReadElement(languageFile, RobeLbl.Name)
            langLayers.Add(RobeLbl.Text)
            CloakLbl.Text = ReadElement(languageFile, CloakLbl.Name)
            langLayers.Add(CloakLbl.Text)
            BeltLbl.Text = ReadElement(languageFile, BeltLbl.Name)
            langLayers.Add(BeltLbl.Text)
            ArmsLbl.Text = ReadElement(languageFile, ArmsLbl.Name)
            langLayers.Add(ArmsLbl.Text)
            GlovesLbl.Text = ReadElement(languageFile, GlovesLbl.Name)
            langLayers.Add(GlovesLbl.Text)
            RingLbl.Text = ReadElement(languageFile, RingLbl.Name)
            langLayers.Add(RingLbl.Text)
            BraceletLbl.Text = ReadElement(languageFile, BraceletLbl.Name)
            langLayers.Add(BraceletLbl.Text)
            ' WeaponLbl's text becomes langLayers(14).
            WeaponLbl.Text = ReadElement(languageFile, WeaponLbl.Name)
            langLayers.Add(WeaponLbl.Text)
            ShieldLbl.Text = ReadElement(languageFile, ShieldLbl.Name)
            langLayers.Add(ShieldLbl.Text)
            PantsLbl.Text = ReadElement(languageFile, PantsLbl.Name)
            langLayers.Add(PantsLbl.Text)
            SkirtLbl.Text = ReadElement(languageFile, SkirtLbl.Name)
            langLayers.Add(SkirtLbl.Text)
            ' ShoesLbl's text becomes langLayers(18), the last entry that comes from a label.
            ShoesLbl.Text = ReadElement(languageFile, ShoesLbl.Name)
            langLayers.Add(ShoesLbl.Text)
            ' Instrument and Decorative have no label on this window and go into the list straight
            ' from the file.
            langLayers.Add(ReadElement(languageFile, "Instrument"))
            ' Decorative is index 20, so the list ends with 21 entries.
            langLayers.Add(ReadElement(languageFile, "Decorative"))

            ' CraftingInfo and lblChooseSkill use literal keys, "CraftingInfo" and "ChooseSkill".
            ' The second therefore does not follow its control's Name.
            CraftingInfo.Text = ReadElement(languageFile, "CraftingInfo")
            lblChooseSkill.Text = ReadElement(languageFile, "ChooseSkill")
            ' Column 0 keeps its designer width. Columns 1 to 4 grow or shrink to their translated
            ' header.
            lstcraftitems.Columns(0).Text = ReadElement(languageFile, "ItemNamelbl")
            ' The Recipe header is set before its AutoResize call on the next line, as required by
            ' the comment above that line.
            lstcraftitems.Columns(1).Text = ReadElement(languageFile, "Recipe")
            ' AutoResize measures the header text as it is now, so it has to follow the Text
            ' assignment. Swapping the two would size the column for the old language.
            lstcraftitems.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            lstcraftitems.Columns(2).Text = ReadElement(languageFile, "MinSkill")
            lstcraftitems.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            lstcraftitems.Columns(3).Text = ReadElement(languageFile, "SuccessChance")
            lstcraftitems.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' Column 4 is the last one set, so lstcraftitems needs at least five columns.
            lstcraftitems.Columns(4).Text = ReadElement(languageFile, "ExceptionalChance")
            lstcraftitems.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

            ' yes and no are read here, before Bestiary.yesnocombo is refilled from them further
            ' down. Moving these below that point would fill the combo with the previous language.
            Requirements = ReadElement(languageFile, "Requirements")
            ' yes and no are stored as fields. The combo lines near the end of this pass and the
            ' Bestiary branch read them.
            yes = ReadElement(languageFile, "yes")
            no = ReadElement(languageFile, "no")

            ' The PetTypelbl key is also read as a literal string for the second entry of
            ' Cleaner's type list below.
            PetTypelbl.Text = ReadElement(languageFile, PetTypelbl.Name)
            yourpetnamelbl.Text = ReadElement(languageFile, yourpetnamelbl.Name)
            ' Taming and control chance labels on the main window each read their own Name.
            lbltamechance.Text = ReadElement(languageFile, lbltamechance.Name)
            lblControlChance.Text = ReadElement(languageFile, lblControlChance.Name)


            ' selectItem has no keys of its own here and borrows Item_Maker's label names.
            selectItem.ItemNamelbl.Text = ReadElement(languageFile, Item_Maker.ItemNamelbl.Name)
            ' The LayerLbl key is taken from Item_Maker's label Name, so selectItem's own label
            ' Name plays no part in the lookup.
            selectItem.LayerLbl.Text = ReadElement(languageFile, Item_Maker.LayerLbl.Name)
            ' The Bestiary search label uses the main window's QuickSearchLbl key.
            Bestiary.QuickSearchLbl.Text = ReadElement(languageFile, QuickSearchLbl.Name)
            ' lblSpecial is read through the default Bestiary instance and keyed by its own Name.
            Bestiary.lblSpecial.Text = ReadElement(languageFile, Bestiary.lblSpecial.Name)
            ' Each Champions label reads its own Name as key. The Champions branch sets the same
            ' labels on one instance.
            Champions.lbl1st.Text = ReadElement(languageFile, Champions.lbl1st.Name)
            Champions.lbl2nd.Text = ReadElement(languageFile, Champions.lbl2nd.Name)
            Champions.lbl3rd.Text = ReadElement(languageFile, Champions.lbl3rd.Name)
            Champions.lbl4th.Text = ReadElement(languageFile, Champions.lbl4th.Name)
            Champions.lblName.Text = ReadElement(languageFile, Champions.lblName.Name)
            Champions.lblchampions.Text = ReadElement(languageFile, Champions.lblchampions.Name)
            ' lblChamps shows the same text as lblchampions.
            Champions.lblChamps.Text = ReadElement(languageFile, Champions.lblchampions.Name)
            Champions.lbltitle.Text = ReadElement(languageFile, Champions.lbltitle.Name)

            ' Slayers labels are read through the default instance. The Slayers branch sets the
            ' same four on a single instance.
            Slayers.lblSlayers.Text = ReadElement(languageFile, Slayers.lblSlayers.Name)
            ' Shares the DataView_OppositeSlayer key with the Bestiary OppositeSlayer row.
            Slayers.lblOpposite.Text = ReadElement(languageFile, "DataView_OppositeSlayer") 'DataView_OppositeSlayer
            Slayers.lblAffected.Text = ReadElement(languageFile, Slayers.lblAffected.Name)
            Slayers.lblNote.Text = ReadElement(languageFile, Slayers.lblNote.Name)
            ' PeerlessKey labels are keyed by their own Names.
            PeerlessKey.lblPeerless.Text = ReadElement(languageFile, PeerlessKey.lblPeerless.Name)
            PeerlessKey.lblMonsterReference.Text = ReadElement(languageFile, PeerlessKey.lblMonsterReference.Name)

            ' collectorlibrary description and spawn labels are keyed by their own Names.
            collectorlibrary.lbldescription.Text = ReadElement(languageFile, collectorlibrary.lbldescription.Name)
            collectorlibrary.lblstealableinfo.Text = ReadElement(languageFile, collectorlibrary.lblstealableinfo.Name)
            collectorlibrary.lblminspawn.Text = ReadElement(languageFile, collectorlibrary.lblminspawn.Name)
            collectorlibrary.lblmaxspawn.Text = ReadElement(languageFile, collectorlibrary.lblmaxspawn.Name)
            collectorlibrary.NewItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.NewItemToolStripMenuItem.Name)
            collectorlibrary.RemoveItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.RemoveItemToolStripMenuItem.Name)
            collectorlibrary.AdvancedToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.AdvancedToolStripMenuItem.Name)

            ' Angle brackets are stripped from this entry, here and in the collectorlibrary
            ' branch, so the menu shows the text without them.
            collectorlibrary.EditItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.EditItemToolStripMenuItem.Name).Replace("<", "").Replace(">", "")
            ' lblPersonalNote is keyed by its own Name.
            collectorlibrary.lblPersonalNote.Text = ReadElement(languageFile, collectorlibrary.lblPersonalNote.Name)
            ' minutes through months are stored as strings on collectorlibrary. The capitalised
            ' key Collections goes into the collections field.
            collectorlibrary.minutes = ReadElement(languageFile, "minutes")
            collectorlibrary.hours = ReadElement(languageFile, "hours")
            collectorlibrary.days = ReadElement(languageFile, "days")
            collectorlibrary.months = ReadElement(languageFile, "months")
            collectorlibrary.collections = ReadElement(languageFile, "Collections")

            ' Pet_Maker labels are keyed by their own default-instance Names.
            Pet_Maker.lblTamingReq.Text = ReadElement(languageFile, Pet_Maker.lblTamingReq.Name)
            Pet_Maker.lblWeaponDamage.Text = ReadElement(languageFile, Pet_Maker.lblWeaponDamage.Name)
            Pet_Maker.chkbreath.Text = ReadElement(languageFile, Pet_Maker.chkbreath.Name)
            ' Item_Maker labels are keyed by their own Names. The ItemNamelbl and LayerLbl keys
            ' are also borrowed by selectItem and Cleaner.
            Item_Maker.ItemNamelbl.Text = ReadElement(languageFile, Item_Maker.ItemNamelbl.Name)
            Item_Maker.LayerLbl.Text = ReadElement(languageFile, Item_Maker.LayerLbl.Name)
            Item_Maker.Imbuinglbl.Text = ReadElement(languageFile, Item_Maker.Imbuinglbl.Name)
            Item_Maker.lblCheckInfo.Text = ReadElement(languageFile, Item_Maker.lblCheckInfo.Name)
            Item_Maker.lblWeaponSpeed.Text = ReadElement(languageFile, Item_Maker.lblWeaponSpeed.Name)
            Item_Maker.lblArmorType.Text = ReadElement(languageFile, Item_Maker.lblArmorType.Name)
            Item_Maker.lblShieldType.Text = ReadElement(languageFile, Item_Maker.lblShieldType.Name)
            Item_Maker.lblBaseWeapons.Text = ReadElement(languageFile, Item_Maker.lblBaseWeapons.Name)
            ' The ranged control reads the key "ranged", its Name.
            Item_Maker.ranged.Text = ReadElement(languageFile, Item_Maker.ranged.Name)
            Item_Maker.lblWeaponDamage.Text = ReadElement(languageFile, Item_Maker.lblWeaponDamage.Name)
            Item_Maker.chkStealable.Text = ReadElement(languageFile, Item_Maker.chkStealable.Name)
            Item_Maker.lbldescription.Text = ReadElement(languageFile, Item_Maker.lbldescription.Name)

            ' Item_Set_Maker's name label reads its own Name.
            Item_Set_Maker.ItemSetNamelbl.Text = ReadElement(languageFile, Item_Set_Maker.ItemSetNamelbl.Name)
            ' Cleaner's choose label reads its own Name.
            Cleaner.chooseLbl.Text = ReadElement(languageFile, Cleaner.chooseLbl.Name)
            ' Cleaner's layer label borrows Item_Maker's LayerLbl key.
            Cleaner.LayerLabel.Text = ReadElement(languageFile, Item_Maker.LayerLbl.Name)

            ' petJudice is read once and indexed by position. Piece 0 goes to the pet value row,
            ' and pieces 1, 3 and 4 go to the password strength labels; piece 2 is not used here.
            ' It needs at least five pieces or the indexing throws IndexOutOfRangeException. With
            ' "a|b|c|d|e", bad shows b, good shows d and excellent shows e. This line must stay
            ' above the PetLines loop, which reads piece 0.
            petJudice = ReadElement(languageFile, "petJudice")
            ' Split runs again on each of these lines, each time over the whole stored string.
            Passwords.badlbl.Text = petJudice.Split("|"c)(1)
            Passwords.goodlbl.Text = petJudice.Split("|"c)(3)
            Passwords.excellentlbl.Text = petJudice.Split("|"c)(4)

            ' Passwords labels each read their own Name as key. The Passwords branch uses these
            ' same default-instance Names for one instance.
            Passwords.userlbl.Text = ReadElement(languageFile, Passwords.userlbl.Name)
            Passwords.otpionalLBL.Text = ReadElement(languageFile, Passwords.otpionalLBL.Name)
            Passwords.passwordLBL.Text = ReadElement(languageFile, Passwords.passwordLBL.Name)
            Passwords.chkPassword.Text = ReadElement(languageFile, Passwords.chkPassword.Name)
            Passwords.charNumLbl.Text = ReadElement(languageFile, Passwords.charNumLbl.Name)
            Passwords.btnGenerate.Text = ReadElement(languageFile, Passwords.btnGenerate.Name)
            Passwords.lblEAaccountMan.Text = ReadElement(languageFile, Passwords.lblEAaccountMan.Name)

            ' Info labels each read their own Name as key.
            Info.DonateLbl.Text = ReadElement(languageFile, Info.DonateLbl.Name)
            Info.Icqstatuslbl.Text = ReadElement(languageFile, Info.Icqstatuslbl.Name)
            Info.LangCredits.Text = ReadElement(languageFile, Info.LangCredits.Name)
            Info.CoreVersion.Text = ReadElement(languageFile, Info.CoreVersion.Name)

            AutoSuitMaker.Props.Text = ReadElement(languageFile, "Props")
            AutoSuitMaker.Values.Text = ReadElement(languageFile, "Vals")
            ' Item is a string field, not a control, so this text is kept for AutoSuitMaker to
            ' use. The same Its key also feeds Item_Set_Maker's list header and the first Cleaner
            ' type.
            AutoSuitMaker.Item = ReadElement(languageFile, "Its")
            AutoSuitMaker.ToLBL.Text = ReadElement(languageFile, AutoSuitMaker.ToLBL.Name)

            ' Main-window group and option texts each read their own Name as key.
            RaceBox.Text = ReadElement(languageFile, RaceBox.Name)
            SkillBox.Text = ReadElement(languageFile, SkillBox.Name)
            SetBox.Text = ReadElement(languageFile, SetBox.Name)
            ItemBox.Text = ReadElement(languageFile, ItemBox.Name)
            SpellsBox.Text = ReadElement(languageFile, SpellsBox.Name)
            ' ShowReal and ShowOvercap read their own Names.
            ShowReal.Text = ReadElement(languageFile, ShowReal.Name)
            ShowOvercap.Text = ReadElement(languageFile, ShowOvercap.Name)
            ' The texts from DivineFury to chkReaperform each read their own Name, so these
            ' controls need entries under those exact names.
            DivineFury.Text = ReadElement(languageFile, DivineFury.Name)
            ReactiveArmor.Text = ReadElement(languageFile, ReactiveArmor.Name)
            Protection.Text = ReadElement(languageFile, Protection.Name)
            MagicReflection.Text = ReadElement(languageFile, MagicReflection.Name)
            LichForm.Text = ReadElement(languageFile, LichForm.Name)
            WraithForm.Text = ReadElement(languageFile, WraithForm.Name)
            VampiricEmbrace.Text = ReadElement(languageFile, VampiricEmbrace.Name)
            HorrificBeast.Text = ReadElement(languageFile, HorrificBeast.Name)
            StoneForm.Text = ReadElement(languageFile, StoneForm.Name)
            chkArcaneempowerment.Text = ReadElement(languageFile, chkArcaneempowerment.Name)
            chkReaperform.Text = ReadElement(languageFile, chkReaperform.Name)

            ' Skill actions and search texts each read their own Name.
            AddSkill.Text = ReadElement(languageFile, AddSkill.Name)
            Removeskill.Text = ReadElement(languageFile, Removeskill.Name)
            soulstoneSkill.Text = ReadElement(languageFile, soulstoneSkill.Name)
            Absorb.Text = ReadElement(languageFile, Absorb.Name)
            Destroy.Text = ReadElement(languageFile, Destroy.Name)
            learnskillmenu.Text = ReadElement(languageFile, learnskillmenu.Name)
            AdvancedSearch.Text = ReadElement(languageFile, AdvancedSearch.Name)

            ' The OK key is read for four more buttons in this pass: OKpet, AutoSuitMaker.Ok,
            ' editMinMax.Button1 and selectItem.btnOK.
            OK.Text = ReadElement(languageFile, OK.Name)
            SaveCaps.Text = ReadElement(languageFile, SaveCaps.Name)
            btnDropItems.Text = ReadElement(languageFile, btnDropItems.Name)
            btnCloneEquipment.Text = ReadElement(languageFile, btnCloneEquipment.Name)
            btnResetCircle.Text = ReadElement(languageFile, btnResetCircle.Name)
            ' The pet OK button shares the main OK key, as do the OK buttons of other windows
            ' below.
            OKpet.Text = ReadElement(languageFile, OK.Name)
            ' The Remove and Add keys from Item_Maker are also used by Item_Set_Maker's buttons
            ' two lines down.
            Item_Maker.Remove.Text = ReadElement(languageFile, Item_Maker.Remove.Name)
            Item_Maker.Add.Text = ReadElement(languageFile, Item_Maker.Add.Name)
            Item_Set_Maker.Remove.Text = ReadElement(languageFile, Item_Maker.Remove.Name)
            Item_Set_Maker.Add.Text = ReadElement(languageFile, Item_Maker.Add.Name)

            ' Cleaner's Delete button reads its own Name.
            Cleaner.Delete.Text = ReadElement(languageFile, Cleaner.Delete.Name)
            ' Positions follow the Add order: 0 for the Its key, 1 for PetTypelbl and 2 for
            ' Character.
            Cleaner.LangCleanerType.Items.Clear()
            ' Literal keys are used here, so renaming PetTypelbl in the designer leaves this entry
            ' still reading "PetTypelbl".
            Cleaner.LangCleanerType.Items.Add(ReadElement(languageFile, "Its"))
            Cleaner.LangCleanerType.Items.Add(ReadElement(languageFile, "PetTypelbl"))
            Cleaner.LangCleanerType.Items.Add(ReadElement(languageFile, "Character"))

            AutoSuitMaker.Ok.Text = ReadElement(languageFile, OK.Name)
            ' The Cancel button borrows the CancelPet key.
            AutoSuitMaker.Cancel.Text = ReadElement(languageFile, CancelPet.Name)
            ' Search is keyed by AutoSuitMaker's own Search Name.
            AutoSuitMaker.Search.Text = ReadElement(languageFile, AutoSuitMaker.Search.Name)
            ' editMinMax's button is named Button1 and reads the OK key.
            editMinMax.Button1.Text = ReadElement(languageFile, OK.Name)
            selectItem.btnOK.Text = ReadElement(languageFile, OK.Name)

            ' Five columns are written here, so SkillListView must have at least five, or indexing
            ' a missing column throws.
            SkillListView.Columns(0).Text = ReadElement(languageFile, "Skills")
            SkillListView.Columns(1).Text = ReadElement(languageFile, "Value")
            SkillListView.Columns(2).Text = ReadElement(languageFile, "Bonus")
            SkillListView.Columns(3).Text = ReadElement(languageFile, "Cap")
            SkillListView.Columns(4).Text = ReadElement(languageFile, "Total")

            ' VisibleMods and PropertyTotal use two separate key sets, ending in 1 and 2, so each
            ' list can have its own headers. Cp2 is used again for column 2 of Item_Maker's
            ' property list.
            VisibleMods.Columns(0).Text = ReadElement(languageFile, "Prop1")
            VisibleMods.Columns(1).Text = ReadElement(languageFile, "Tot1")
            VisibleMods.Columns(2).Text = ReadElement(languageFile, "Cp1")
            PropertyTotal.Columns(0).Text = ReadElement(languageFile, "Prop2")
            PropertyTotal.Columns(1).Text = ReadElement(languageFile, "Tot2")
            PropertyTotal.Columns(2).Text = ReadElement(languageFile, "Cp2")

            ' Headers for Mypet's four columns. The row loop below fills cells under columns 1 to
            ' 3.
            Mypet.Columns(0).Text = ReadElement(languageFile, "Attribute")
            Mypet.Columns(1).Text = ReadElement(languageFile, "MinValue")
            Mypet.Columns(2).Text = ReadElement(languageFile, "YourValue")
            Mypet.Columns(3).Text = ReadElement(languageFile, "MaxValue")

            ' PetLines is a '|'-separated list, one row per piece, and empty pieces stay as rows.
            ' Row numbers count those blanks, so 12, 24, 25 and 26 are positions in the raw list:
            ' with "a||b", b is row 2. Adding or dropping a piece before row 26 in a language file
            ' moves the special handling onto other lines.
            temp = ReadElement(languageFile, "PetLines")
            ' Cleared first, so repeated passes replace the rows instead of stacking them.
            Mypet.Items.Clear()
            ' The upper bound is taken once when the loop starts, while temp.Split runs again on
            ' each iteration over the same string. For "a|b" the loop runs with i = 0 and i = 1.
            For i = 0 To temp.Split("|"c).Length - 1
                ' Trim lets a language file write "Hits | Stamina" with spaces around the
                ' separators.
                temp2 = Mypet.Items.Add(Trim(temp.Split("|"c)(i)))
                ' Cases are matched on the raw index i, not on the row text. Translating a caption
                ' never changes which row gets special handling; only the number of pieces before
                ' it does.
                Select Case i
                    ' The row's text is stored in resDiff. It gets one subitem only, under the
                    ' MinValue column, and is drawn bold. If the list has fewer than 13 pieces
                    ' this case never runs and resDiff keeps its earlier value. The same holds for
                    ' the later cases and their fields.
                    Case 12
                        ' resDiff keeps the trimmed caption of row 12.
                        resDiff = temp2.Text
                        temp2.SubItems.Add("0")
                        temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
                    ' Pet damage starts as the range "0 - 0", with the last two columns left
                    ' empty.
                    Case 24
                        ' petDamage keeps the trimmed caption of row 24.
                        petDamage = temp2.Text
                        ' The three subitems give this row cells under MinValue, YourValue and
                        ' MaxValue, and only the first is filled.
                        temp2.SubItems.Add("0 - 0")
                        temp2.SubItems.Add("")
                        temp2.SubItems.Add("")
                        temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                    ' Breath damage starts as a single "0", with the last two columns left empty.
                    Case 25
                        ' breathDamage keeps the trimmed caption of row 25.
                        breathDamage = temp2.Text
                        temp2.SubItems.Add("0")
                        temp2.SubItems.Add("")
                        temp2.SubItems.Add("")
                        temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                    ' Row 26 starts at "0/100" and shows petJudice piece 0 in the next column. So
                    ' petJudice must already be read when this loop runs, and it is above. It has
                    ' two subitems, so the MaxValue column stays empty.
                    Case 26
                        ' petVal keeps the trimmed caption of row 26.
                        petVal = temp2.Text
                        temp2.SubItems.Add("0/100")
                        temp2.SubItems.Add(petJudice.Split("|"c)(0))
                        temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
                    ' Case Else takes every index except 12, 24, 25 and 26, blank rows included.
                    Case Else
                        ' A blank piece gets no subitems and keeps the default font, leaving a
                        ' spacer row that still counts toward the row numbers.
                        If temp2.Text <> "" Then
                            ' A non-blank ordinary row gets "0" under MinValue, YourValue and
                            ' MaxValue.
                            temp2.SubItems.Add("0")
                            temp2.SubItems.Add("0")
                            temp2.SubItems.Add("0")
                            ' Each row gets its own new Font object. Rows 12 and 26 are bold;
                            ' these rows are regular.
                            temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        End If
                End Select
            Next
            ' Sized after the rows are filled, to fit the translated header text.
            Mypet.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Mypet.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Mypet.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Mypet.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

            ' Item_Maker's property headers reuse the Props, Vals and Cp2 keys, which are also
            ' read for AutoSuitMaker and for PropertyTotal.
            Item_Maker.PropertyList.Columns(0).Text = ReadElement(languageFile, "Props")
            Item_Maker.PropertyList.Columns(1).Text = ReadElement(languageFile, "Vals")
            Item_Maker.PropertyList.Columns(2).Text = ReadElement(languageFile, "Cp2")
            ' Only column 1 is auto-sized. Columns 0 and 2 keep their width.
            Item_Maker.PropertyList.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.HeaderSize)

            ' The Lay and Its keys become the two headers of Item_Set_Maker's item list.
            Item_Set_Maker.ItemsList.Columns(0).Text = ReadElement(languageFile, "Lay")
            Item_Set_Maker.ItemsList.Columns(1).Text = ReadElement(languageFile, "Its")
            ' Only column 0 is sized to its header here.
            Item_Set_Maker.ItemsList.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)

            ' Props2, Vals2 and Apps are separate keys from the main window's Prop2 and Tot2.
            Item_Set_Maker.PropertyTotal.Columns(0).Text = ReadElement(languageFile, "Props2")
            Item_Set_Maker.PropertyTotal.Columns(1).Text = ReadElement(languageFile, "Vals2")
            Item_Set_Maker.PropertyTotal.Columns(2).Text = ReadElement(languageFile, "Apps")
            ' Columns 1 and 2 are sized. Column 0 keeps its width.
            Item_Set_Maker.PropertyTotal.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.HeaderSize)
            Item_Set_Maker.PropertyTotal.AutoResizeColumn(2, ColumnHeaderAutoResizeStyle.HeaderSize)
            Item_Set_Maker.ApplyTO.Items.Clear()
            ' Cleared first, then one entry per '|'-separated piece, so calling again does not
            ' duplicate them.
            Item_Set_Maker.ApplyTO.Items.AddRange(ReadElement(languageFile, "ApplyTO").Split("|"c))

            ' Pet_Maker's headers use the Attrs, MinVals and MaxVals keys, distinct from Mypet's
            ' MinValue and MaxValue.
            Pet_Maker.PropertyList.Columns(0).Text = ReadElement(languageFile, "Attrs")
            Pet_Maker.PropertyList.Columns(1).Text = ReadElement(languageFile, "MinVals")
            Pet_Maker.PropertyList.Columns(2).Text = ReadElement(languageFile, "MaxVals")

            ' PetLines2 fills Pet_Maker's list the same way as PetLines, but with no special rows.
            temp = ReadElement(languageFile, "PetLines2")
            ' Cleared so that each pass replaces the rows instead of adding more below them.
            Pet_Maker.PropertyList.Items.Clear()
            ' A new list on each pass. Blank pieces are added too, so index n in LangPetAttributes
            ' is always row n of the property list.
            LangPetAttributes = New List(Of String)
            ' Same loop shape as PetLines: one row per piece, trimmed, with blank pieces kept. For
            ' "a|b" j runs 0 and 1, and LangPetAttributes gets the two captions.
            For j = 0 To temp.Split("|"c).Length - 1
                temp3 = Pet_Maker.PropertyList.Items.Add(Trim(temp.Split("|"c)(j)))
                ' The list gets the trimmed text, the same as the row caption, so list and rows
                ' agree.
                LangPetAttributes.Add(temp3.Text)
                ' Blank pieces get no subitems and keep the default font, leaving spacer rows.
                If temp3.Text <> "" Then
                    ' The integer becomes the subitem text "0" through Visual Basic's implicit
                    ' conversion.
                    temp3.SubItems.Add(0)
                    temp3.SubItems.Add(0)
                    temp3.SubItems.Add(0)
                    temp3.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                End If
            Next
            ' All three columns are sized to their headers after the rows are in.
            Pet_Maker.PropertyList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Pet_Maker.PropertyList.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Pet_Maker.PropertyList.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' StatSkills, Equipment, AdvancedInfo, MyStable, Notes and SpellDamage each read their
            ' own Name as key.
            StatSkills.Text = ReadElement(languageFile, StatSkills.Name)
            Equipment.Text = ReadElement(languageFile, Equipment.Name)
            AdvancedInfo.Text = ReadElement(languageFile, AdvancedInfo.Name)
            MyStable.Text = ReadElement(languageFile, MyStable.Name)
            Notes.Text = ReadElement(languageFile, Notes.Name)
            SpellDamage.Text = ReadElement(languageFile, SpellDamage.Name)

            ' human, elf and gargoyle each read their own Name as key.
            human.Text = ReadElement(languageFile, human.Name)
            elf.Text = ReadElement(languageFile, elf.Name)
            gargoyle.Text = ReadElement(languageFile, gargoyle.Name)

            ' NEWtext and NONEtext are the keys the two main-window menu items read at the start
            ' of this pass. None reads a different key, NONE.
            NEWtext = ReadElement(languageFile, "NEWtext")
            NONEtext = ReadElement(languageFile, "NONEtext")
            None = ReadElement(languageFile, "NONE")

            ' The slot controls carry the slot text in their Name, so the old text is saved here
            ' before SLOTtext is overwritten. Without the saved value the controls could not be
            ' found under the names they have right now.
            temp = SLOTtext
            ' After this line SLOTtext holds the new text while temp still holds the old one. The
            ' loop below needs both.
            SLOTtext = ReadElement(languageFile, "SLOTtext")
            ' Renames slot controls 1 to 16 from the old text plus number to the new text plus
            ' number: with old "X" and new "Y", X1 becomes Y1 and X16 becomes Y16. Find also
            ' searches nested containers and the first match is renamed. If no control has a name,
            ' indexing the empty result throws IndexOutOfRangeException. So on the first call
            ' SLOTtext must equal the prefix used in the designer, and after each pass the names
            ' follow the last text read.
            For lblCounter = 1 To 16
                ' & turns the counter into text, so with prefix "X" and lblCounter 7 the search
                ' name is "X7". If the old and new text are equal, each control keeps its name.
                Me.Controls.Find(temp & lblCounter, True)(0).Name = SLOTtext & lblCounter
            Next
            ' Only the full pass sets these message and skill fields. The single-form branches
            ' read some of them as they stand.
            weaponSkill = ReadElement(languageFile, "WeaponSkill")
            ' SavedName and NotSavedName are stored only as fields and not shown here.
            SavedName = ReadElement(languageFile, "SavedName")
            NotSavedName = ReadElement(languageFile, "NotSavedName")

            ' The question and error texts are stored for later use and are not shown by this
            ' method.
            question1 = ReadElement(languageFile, "question1")
            ' Each questionN field reads the key with the same name and number. The run goes from
            ' question1 to question24, then error1 to error24.
            question2 = ReadElement(languageFile, "question2")
            question3 = ReadElement(languageFile, "question3")
            question4 = ReadElement(languageFile, "question4")
            question5 = ReadElement(languageFile, "question5")
            question6 = ReadElement(languageFile, "question6")
            question7 = ReadElement(languageFile, "question7")
            question8 = ReadElement(languageFile, "question8")
            question9 = ReadElement(languageFile, "question9")
            question10 = ReadElement(languageFile, "question10")
            question11 = ReadElement(languageFile, "question11")
            question12 = ReadElement(languageFile, "question12")
            question13 = ReadElement(languageFile, "question13")
            question14 = ReadElement(languageFile, "question14")
            question15 = ReadElement(languageFile, "question15")
            question16 = ReadElement(languageFile, "question16")
            question17 = ReadElement(languageFile, "question17")
            question18 = ReadElement(languageFile, "question18")
            question19 = ReadElement(languageFile, "question19")
            question20 = ReadElement(languageFile, "question20")
            question21 = ReadElement(languageFile, "question21")
            question22 = ReadElement(languageFile, "question22")
            question23 = ReadElement(languageFile, "question23")
            question24 = ReadElement(languageFile, "question24")
            ' Error texts follow the same one-field-one-key pattern as the questions above.
            error1 = ReadElement(languageFile, "error1")
            error2 = ReadElement(languageFile, "error2")
            error3 = ReadElement(languageFile, "error3")
            error4 = ReadElement(languageFile, "error4")
            error5 = ReadElement(languageFile, "error5")
            error6 = ReadElement(languageFile, "error6")
            error7 = ReadElement(languageFile, "error7")
            error8 = ReadElement(languageFile, "error8")
            error9 = ReadElement(languageFile, "error9")
            error10 = ReadElement(languageFile, "error10")
            error11 = ReadElement(languageFile, "error11")
            error12 = ReadElement(languageFile, "error12")
            error13 = ReadElement(languageFile, "error13")
            error14 = ReadElement(languageFile, "error14")
            error15 = ReadElement(languageFile, "error15")
            error16 = ReadElement(languageFile, "error16")
            error17 = ReadElement(languageFile, "error17")
            error18 = ReadElement(languageFile, "error18")
            error19 = ReadElement(languageFile, "error19")
            error20 = ReadElement(languageFile, "error20")
            error21 = ReadElement(languageFile, "error21")
            error22 = ReadElement(languageFile, "error22")
            error23 = ReadElement(languageFile, "error23")
            error24 = ReadElement(languageFile, "error24")

            ' Skill name fields are set next. Most keys match the field name, but some differ in
            ' case or spelling, such as evaluatingIntelligence reading "Evaluating_Intelligence".
            inscription = ReadElement(languageFile, "inscription")
            necromancy = ReadElement(languageFile, "necromancy")
            chivalry = ReadElement(languageFile, "chivalry")
            magery = ReadElement(languageFile, "magery")
            ' The tab caption takes the same text as the skill name field. The Mysticism and
            ' Spellweaving tabs below do the same.
            MageryTab.Text = magery
            ' The key has an underscore that the field name does not.
            evaluatingIntelligence = ReadElement(languageFile, "Evaluating_Intelligence")
            tactics = ReadElement(languageFile, "Tactics")
            anatomy = ReadElement(languageFile, "Anatomy")
            lumberjacking = ReadElement(languageFile, "Lumberjacking")
            healing = ReadElement(languageFile, "Healing")
            wrestling = ReadElement(languageFile, "Wrestling")
            throwing = ReadElement(languageFile, "Throwing")
            archery = ReadElement(languageFile, "Archery")
            fencing = ReadElement(languageFile, "Fencing")
            ' macefighting reads the key "MaceFighting".
            macefighting = ReadElement(languageFile, "MaceFighting")
            swordsmanship = ReadElement(languageFile, "Swordsmanship")
            ' These three keys are all lower case, unlike most of their neighbours.
            animaltaming = ReadElement(languageFile, "animaltaming")
            animallore = ReadElement(languageFile, "animallore")
            veterinary = ReadElement(languageFile, "veterinary")
            musicianship = ReadElement(languageFile, "Musicianship")
            peacemaking = ReadElement(languageFile, "Peacemaking")
            discordance = ReadElement(languageFile, "Discordance")
            provocation = ReadElement(languageFile, "Provocation")
            poisoning = ReadElement(languageFile, "Poisoning")
            ' meditatio reads the key "Meditation" and focusSk reads "Focus", so field name and
            ' key differ here.
            meditatio = ReadElement(languageFile, "Meditation")
            focusSk = ReadElement(languageFile, "Focus")
            imbuing = ReadElement(languageFile, "Imbuing")
            mysticism = ReadElement(languageFile, "Mysticism")
            MysticismTab.Text = mysticism
            spellweaving = ReadElement(languageFile, "Spellweaving")
            SpellweavingTab.Text = spellweaving
            ' SDI and the crafting-related fields that follow are stored as strings only.
            SDI = ReadElement(languageFile, "SDI")
            exceptional = ReadElement(languageFile, "Exceptional")
            castingfocus = ReadElement(languageFile, "CastingFocus")
            mageweapon = ReadElement(languageFile, "mageweapon")
            ' HLD and HLA read keys equal to their field names.
            HLD = ReadElement(languageFile, "HLD")
            HLA = ReadElement(languageFile, "HLA")
            ' TwoHanded is used for WeaponLibrary column 4 later in this pass and in the
            ' WeaponLibrary branch.
            TwoHanded = ReadElement(languageFile, "TwoHanded")
            WeightName = ReadElement(languageFile, "WeightName")
            STBonus = ReadElement(languageFile, "STBonus")
            DXBonus = ReadElement(languageFile, "DXBonus")
            INBonus = ReadElement(languageFile, "INBonus")
            ' The HPIBonus, SIBonus and MIBonus keys match their field names.
            HPIBonus = ReadElement(languageFile, "HPIBonus")
            SIBonus = ReadElement(languageFile, "SIBonus")
            MIBonus = ReadElement(languageFile, "MIBonus")

            ' stable and ICQFeedbk are stored only.
            stable = ReadElement(languageFile, "stable")
            ICQFeedbk = ReadElement(languageFile, "ICQFeedbk")

            EnableCaps = ReadElement(languageFile, "EnableCaps")
            ' The menu item gets the enable text on every full pass. DisableCaps is only stored.
            EnableCapsEditingToolStripMenuItem.Text = EnableCaps
            DisableCaps = ReadElement(languageFile, "DisableCaps")

            ' HPR, MR and SR are stored without punctuation. Only the two labels add the colon.
            HPR = ReadElement(languageFile, "HPR")
            ' The label shows the abbreviation followed by a colon, while the field keeps it
            ' without one. LblSR is built the same way.
            lblHPR.Text = HPR & ":"
            MR = ReadElement(languageFile, "MR")
            SR = ReadElement(languageFile, "SR")
            LblSR.Text = SR & ":"
            ' DI, HCI, SSI, DCI and LMC keys match their field names.
            DI = ReadElement(languageFile, "DI")
            HCI = ReadElement(languageFile, "HCI")
            SSI = ReadElement(languageFile, "SSI")
            DCI = ReadElement(languageFile, "DCI")
            LMC = ReadElement(languageFile, "LMC")
            ' nocircle reads the upper-case key NOCIRCLE.
            Level = ReadElement(languageFile, "Level")
            nocircle = ReadElement(languageFile, "NOCIRCLE")
            imbued = ReadElement(languageFile, "Imbued")

            ' Resist and five abbreviation keys are read before the AutoSuitMaker labels that use
            ' them.
            resist = ReadElement(languageFile, "Resist")
            PhR = ReadElement(languageFile, "PhR")
            FiR = ReadElement(languageFile, "FiR")
            CoR = ReadElement(languageFile, "CoR")
            PoR = ReadElement(languageFile, "PoR")
            EnR = ReadElement(languageFile, "EnR")
            ' Uses the resist abbreviations read just above, so these lines must stay below those
            ' reads.
            AutoSuitMaker.PhLBL.Text = PhR
            AutoSuitMaker.FiLBL.Text = FiR
            AutoSuitMaker.CoLBL.Text = CoR
            AutoSuitMaker.PoLBL.Text = PoR
            AutoSuitMaker.EnLBL.Text = EnR
            ' FC is read after the resist block and does not depend on it.
            FC = ReadElement(languageFile, "FC")

            ' ResSpell read here also becomes a Bestiary stat caption below.
            HLL = ReadElement(languageFile, "HLL")
            HML = ReadElement(languageFile, "HML")
            ResSpell = ReadElement(languageFile, "ResSpell")
            Blacksmith = ReadElement(languageFile, "Blacksmith")
            Mining = ReadElement(languageFile, "Mining")

            ' GargoyleOnly, ElfOnly and StrReq are stored only.
            GargoyleOnly = ReadElement(languageFile, "GargoyleOnly")
            ElfOnly = ReadElement(languageFile, "ElfOnly")
            StrReq = ReadElement(languageFile, "StrReq")

            ' clear() runs on the default Bestiary instance before any caption or combo item is
            ' written in this pass.
            Bestiary.clear()
            ' Items are looked up by key. When no item has the key, the indexer returns Nothing
            ' and the SubItems access throws NullReferenceException. So every key here must match
            ' an item name set up in Bestiary. SubItems(1) is the caption column.
            Bestiary.DataView.Items("Name").SubItems(1).Text = ReadElement(languageFile, "DataView_Name")
            ' The rule between item name and key: row X reads DataView_X. The exceptions are
            ' Slayer1 and Slayer2 (both DataView_Slayer), Slayer (DataView_Slayer2) and
            ' BardSuccess's second caption.
            Bestiary.DataView.Items("SuperSlayer").SubItems(1).Text = ReadElement(languageFile, "DataView_SuperSlayer") 'DataView_SuperSlayer
            ' Both slayer rows show the same caption.
            Bestiary.DataView.Items("Slayer1").SubItems(1).Text = ReadElement(languageFile, "DataView_Slayer")
            Bestiary.DataView.Items("Slayer2").SubItems(1).Text = ReadElement(languageFile, "DataView_Slayer")
            Bestiary.DataView.Items("OppositeSlayer").SubItems(1).Text = ReadElement(languageFile, "DataView_OppositeSlayer") 'DataView_OppositeSlayer
            Bestiary.DataView.Items("Necromancer").SubItems(1).Text = ReadElement(languageFile, "DataView_Necromancer")
            Bestiary.DataView.Items("Autodispel").SubItems(1).Text = ReadElement(languageFile, "DataView_Autodispel")
            Bestiary.DataView.Items("Breath").SubItems(1).Text = ReadElement(languageFile, "DataView_Breath")
            Bestiary.DataView.Items("FoundAt").SubItems(1).Text = ReadElement(languageFile, "DataView_FoundAt")
            Bestiary.DataView.Items("FirstSeen").SubItems(1).Text = ReadElement(languageFile, "DataView_FirstSeen") 'DataView_FirstSeen
            Bestiary.DataView.Items("Bardable").SubItems(1).Text = ReadElement(languageFile, "DataView_Bardable") 'DataView_Bardable
            Bestiary.DataView.Items("BardingDifficulty").SubItems(1).Text = ReadElement(languageFile, "DataView_BardingDifficulty") 'DataView_BardingDifficulty
            Bestiary.DataView.Items("ProvokeWith").SubItems(1).Text = ReadElement(languageFile, "DataView_ProvokeWith") 'DataView_ProvokeWith
            Bestiary.DataView.Items("BardSuccess").SubItems(1).Text = ReadElement(languageFile, "DataView_BardSuccess") 'DataView_BardSuccess
            ' BardSuccess is the only row here with a second caption, in SubItems(2).
            Bestiary.DataView.Items("BardSuccess").SubItems(2).Text = ReadElement(languageFile, "DataView_BardSuccess_2") 'DataView_BardSuccess_2
            Bestiary.DataView.Items("Plain").SubItems(1).Text = ReadElement(languageFile, "DataView_Plain")
            Bestiary.DataView.Items("Exceptional").SubItems(1).Text = ReadElement(languageFile, "DataView_Exceptional")
            ' The item named Slayer reads DataView_Slayer2, while Slayer1 and Slayer2 both read
            ' DataView_Slayer.
            Bestiary.DataView.Items("Slayer").SubItems(1).Text = ReadElement(languageFile, "DataView_Slayer2") 'DataView_Slayer2
            Bestiary.DataView.Items("Tamable").SubItems(1).Text = ReadElement(languageFile, "DataView_Tamable")
            Bestiary.DataView.Items("Taming").SubItems(1).Text = ReadElement(languageFile, "DataView_Taming")
            Bestiary.DataView.Items("TamingSuccess").SubItems(1).Text = ReadElement(languageFile, "DataView_TamingSuccess") 'DataView_TamingSuccess
            Bestiary.DataView.Items("ControlChance").SubItems(1).Text = ReadElement(languageFile, "DataView_ControlChance") 'DataView_ControlChance
            Bestiary.DataView.Items("HalfStat").SubItems(1).Text = ReadElement(languageFile, "DataView_HalfStat") 'DataView_HalfStat
            Bestiary.DataView.Items("FreeControl").SubItems(1).Text = ReadElement(languageFile, "DataView_FreeControl") 'DataView_FreeControl
            Bestiary.DataView.Items("Slots").SubItems(1).Text = ReadElement(languageFile, "DataView_Slots") 'DataView_Slots
            Bestiary.DataView.Items("PackInstinct").SubItems(1).Text = ReadElement(languageFile, "DataView_PackInstinct") 'DataView_PackInstinct
            Bestiary.DataView.Items("Food").SubItems(1).Text = ReadElement(languageFile, "DataView_Food")

            ' DamageData rows use the DamageData_ prefix with the row name.
            Bestiary.DamageData.Items("Resistances").SubItems(1).Text = ReadElement(languageFile, "DamageData_Resistances")
            Bestiary.DamageData.Items("DamageType").SubItems(1).Text = ReadElement(languageFile, "DamageData_DamageType")
            ' Base damage reuses the lblWeaponDamage key. The stat rows below reuse the main
            ' window's label keys.
            Bestiary.DamageData.Items("BaseDamage").SubItems(1).Text = ReadElement(languageFile, "lblWeaponDamage")

            ' These literal keys equal the main-window label Names read earlier, so the Bestiary
            ' shows the same stat captions.
            Bestiary.StatSkillList.Items("Hits").SubItems(1).Text = ReadElement(languageFile, "HPlbl")
            Bestiary.StatSkillList.Items("Stamina").SubItems(1).Text = ReadElement(languageFile, "staminaLbl")
            Bestiary.StatSkillList.Items("Mana").SubItems(1).Text = ReadElement(languageFile, "ManaLbl")
            Bestiary.StatSkillList.Items("Str").SubItems(1).Text = ReadElement(languageFile, "StrLBL")
            Bestiary.StatSkillList.Items("Dex").SubItems(1).Text = ReadElement(languageFile, "DexLBL")
            Bestiary.StatSkillList.Items("Int").SubItems(1).Text = ReadElement(languageFile, "IntLBL")
            ' The skill captions come from fields read earlier in this pass, so those assignments
            ' must stay above this block.
            Bestiary.StatSkillList.Items("Wrest").SubItems(1).Text = wrestling
            Bestiary.StatSkillList.Items("Tact").SubItems(1).Text = tactics
            Bestiary.StatSkillList.Items("ResSpell").SubItems(1).Text = ResSpell
            Bestiary.StatSkillList.Items("Anat").SubItems(1).Text = anatomy
            Bestiary.StatSkillList.Items("Pois").SubItems(1).Text = poisoning
            Bestiary.StatSkillList.Items("Heal").SubItems(1).Text = healing
            Bestiary.StatSkillList.Items("Mage").SubItems(1).Text = magery
            Bestiary.StatSkillList.Items("EvalInt").SubItems(1).Text = evaluatingIntelligence
            Bestiary.StatSkillList.Items("Medit").SubItems(1).Text = meditatio
            ' Cleared and refilled, so the combo holds exactly the current yes and no, in that
            ' order.
            Bestiary.yesnocombo.Items.Clear()
            ' yes ends up at index 0 and no at index 1.
            Bestiary.yesnocombo.Items.Add(yes)
            Bestiary.yesnocombo.Items.Add(no)
            ' Bestiary's image and save-as items each read their own Name.
            Bestiary.ChangeImageToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.ChangeImageToolStripMenuItem.Name)
            Bestiary.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.SaveAsToolStripMenuItem.Name)

            ' The Item_Maker branch also writes these two items on the default instance, besides
            ' the instance it is given.
            Item_Maker.ChangeImageToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ChangeImageToolStripMenuItem.Name)
            Item_Maker.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.SaveAsToolStripMenuItem.Name)
            ' collectorlibrary's save-as item reads its own Name.
            collectorlibrary.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.SaveAsToolStripMenuItem.Name)

            ' TamingTable headers. Five columns are used, so the list needs at least five.
            TamingTable.lstTaming.Columns(0).Text = ReadElement(languageFile, "TamingTable_Animal")
            ' Column 0 is sized to its longest entry rather than to the header. Column 4 is fixed
            ' at 200 pixels, and the rest follow their header.
            TamingTable.lstTaming.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            TamingTable.lstTaming.Columns(1).Text = ReadElement(languageFile, "TamingTable_MinTaming")
            TamingTable.lstTaming.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            TamingTable.lstTaming.Columns(2).Text = ReadElement(languageFile, "TamingTable_MaxTaming")
            TamingTable.lstTaming.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' Columns 3 and 4 reuse the Bestiary DataView keys for taming success and control
            ' chance.
            TamingTable.lstTaming.Columns(3).Text = ReadElement(languageFile, "DataView_TamingSuccess") 'DataView_TamingSuccess
            TamingTable.lstTaming.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            TamingTable.lstTaming.Columns(4).Text = ReadElement(languageFile, "DataView_ControlChance") 'DataView_ControlChance
            ' The width is set directly, with no AutoResize.
            TamingTable.lstTaming.Columns(4).Width = 200

            ' WeaponLibrary needs seven columns. Columns 2 and 3 borrow Item_Maker label keys.
            WeaponLibrary.lstWeapons.Columns(0).Text = ReadElement(languageFile, "WL_Weapon")
            WeaponLibrary.lstWeapons.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            WeaponLibrary.lstWeapons.Columns(1).Text = ReadElement(languageFile, "WL_Skill")
            WeaponLibrary.lstWeapons.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' Weapon speed header reuses Item_Maker's lblWeaponSpeed key.
            WeaponLibrary.lstWeapons.Columns(2).Text = ReadElement(languageFile, Item_Maker.lblWeaponSpeed.Name)
            WeaponLibrary.lstWeapons.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            WeaponLibrary.lstWeapons.Columns(3).Text = ReadElement(languageFile, Item_Maker.lblWeaponDamage.Name)
            WeaponLibrary.lstWeapons.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' TwoHanded is the field read earlier in this pass.
            WeaponLibrary.lstWeapons.Columns(4).Text = TwoHanded
            WeaponLibrary.lstWeapons.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            WeaponLibrary.lstWeapons.Columns(5).Text = ReadElement(languageFile, "WL_Primary")
            WeaponLibrary.lstWeapons.Columns(5).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            WeaponLibrary.lstWeapons.Columns(6).Text = ReadElement(languageFile, "WL_Secondary")
            WeaponLibrary.lstWeapons.Columns(6).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)


        Else
            ' Single-form refresh, picked by runtime type. Only the types tested here are
            ' translated. Any other form goes through with nothing changed apart from the wait
            ' pair. Keys come from the default instance's control names, which match the passed
            ' form's because both come from the same designer code. Referring to the default
            ' instance creates it if it does not exist yet.
            If TypeOf translate Is ECItemsList Then
                ' CType succeeds here because the TypeOf test has just matched.
                Dim f As ECItemsList = CType(translate, ECItemsList)
                ' Same key the full pass writes to the default ECItemsList title.
                f.Text = ReadElement(languageFile, Item_Maker.ImportItemFromAListToolStripMenuItem.Name)
            ElseIf TypeOf translate Is collectorlibrary Then
                ' Sets the same members the full pass sets on the default collectorlibrary,
                ' including File and Exit from the main window's keys.
                Dim f As collectorlibrary = CType(translate, collectorlibrary)
                ' Same keys as the full pass uses for collectorlibrary, applied to this instance's
                ' menus, labels and stored strings.
                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
                f.ResetMyCollectionToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.ResetMyCollectionToolStripMenuItem.Name)
                f.NewCategoryToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.NewCategoryToolStripMenuItem.Name)
                f.EditCategoryToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.EditCategoryToolStripMenuItem.Name)
                f.LinkAnItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.LinkAnItemToolStripMenuItem.Name)
                f.RemoveCategoryToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.RemoveCategoryToolStripMenuItem.Name)
                f.PutInMyCollectionToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.PutInMyCollectionToolStripMenuItem.Name)
                f.NewItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.NewItemToolStripMenuItem.Name)
                f.RemoveItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.RemoveItemToolStripMenuItem.Name)
                f.AdvancedToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.AdvancedToolStripMenuItem.Name)
                f.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.SaveAsToolStripMenuItem.Name)
                f.EditItemToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.EditItemToolStripMenuItem.Name).Replace("<", "").Replace(">", "")
                f.lblPersonalNote.Text = ReadElement(languageFile, collectorlibrary.lblPersonalNote.Name)
                f.PartialOwnedToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.PartialOwnedToolStripMenuItem.Name)
                f.RemoveFromMyCollectionToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.RemoveFromMyCollectionToolStripMenuItem.Name)
                f.NotOwnedToolStripMenuItem.Text = ReadElement(languageFile, collectorlibrary.NotOwnedToolStripMenuItem.Name)
                f.lbldescription.Text = ReadElement(languageFile, collectorlibrary.lbldescription.Name)
                f.lblstealableinfo.Text = ReadElement(languageFile, collectorlibrary.lblstealableinfo.Name)
                f.lblminspawn.Text = ReadElement(languageFile, collectorlibrary.lblminspawn.Name)
                f.lblmaxspawn.Text = ReadElement(languageFile, collectorlibrary.lblmaxspawn.Name)
                ' Stored on this instance only. Other collectorlibrary windows keep their own
                ' values.
                f.minutes = ReadElement(languageFile, "minutes")
                f.hours = ReadElement(languageFile, "hours")
                f.days = ReadElement(languageFile, "days")
                f.months = ReadElement(languageFile, "months")
                f.collections = ReadElement(languageFile, "Collections")
                f.ShowAll = ReadElement(languageFile, "ShowAll")
                f.ShowMyCollection = ReadElement(languageFile, "ShowMyCollection")
                f.HideMyCollection = ReadElement(languageFile, "HideMyCollection")



            ElseIf TypeOf translate Is selectItem Then
                ' selectItem gets its OK button, title and layer label.
                Dim f As selectItem = CType(translate, selectItem)
                f.btnOK.Text = ReadElement(languageFile, OK.Name)
                ' This branch puts the ItemNamelbl key on the window title. The full pass puts it
                ' on the default instance's ItemNamelbl label, and this branch leaves that label
                ' as it is.
                f.Text = ReadElement(languageFile, Item_Maker.ItemNamelbl.Name)
                f.LayerLbl.Text = ReadElement(languageFile, Item_Maker.LayerLbl.Name)
            ElseIf TypeOf translate Is WeaponLibrary Then
                ' Same headers and sizing as the full pass for WeaponLibrary.
                Dim f As WeaponLibrary = CType(translate, WeaponLibrary)
                f.lstWeapons.Columns(0).Text = ReadElement(languageFile, "WL_Weapon")
                f.lstWeapons.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstWeapons.Columns(1).Text = ReadElement(languageFile, "WL_Skill")
                f.lstWeapons.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstWeapons.Columns(2).Text = ReadElement(languageFile, Item_Maker.lblWeaponSpeed.Name)
                f.lstWeapons.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstWeapons.Columns(3).Text = ReadElement(languageFile, Item_Maker.lblWeaponDamage.Name)
                f.lstWeapons.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                ' TwoHanded comes from an earlier full pass; this branch does not read it.
                f.lstWeapons.Columns(4).Text = TwoHanded
                f.lstWeapons.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstWeapons.Columns(5).Text = ReadElement(languageFile, "WL_Primary")
                f.lstWeapons.Columns(5).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstWeapons.Columns(6).Text = ReadElement(languageFile, "WL_Secondary")
                f.lstWeapons.Columns(6).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ElseIf TypeOf translate Is PeerlessKey Then
                ' Same members as the full pass sets on the default PeerlessKey.
                Dim f As PeerlessKey = CType(translate, PeerlessKey)
                f.enableEdit = ReadElement(languageFile, "enableEdit")
                f.disableEdit = ReadElement(languageFile, "disableEdit")
                f.NewPeerlessToolStripMenuItem.Text = ReadElement(languageFile, PeerlessKey.NewPeerlessToolStripMenuItem.Name)
                f.SaveCurrentPeerlessToolStripMenuItem.Text = ReadElement(languageFile, PeerlessKey.SaveCurrentPeerlessToolStripMenuItem.Name)

                f.lblPeerless.Text = ReadElement(languageFile, PeerlessKey.lblPeerless.Name)
                f.lblMonsterReference.Text = ReadElement(languageFile, PeerlessKey.lblMonsterReference.Name)

            ElseIf TypeOf translate Is editMinMax Then
                ' Only the OK button is set for editMinMax.
                Dim f As editMinMax = CType(translate, editMinMax)
                f.Button1.Text = ReadElement(languageFile, OK.Name)
            ElseIf TypeOf translate Is Slayers Then
                ' Same four labels as the full pass sets on the default Slayers.
                Dim f As Slayers = CType(translate, Slayers)
                f.lblSlayers.Text = ReadElement(languageFile, Slayers.lblSlayers.Name)
                f.lblOpposite.Text = ReadElement(languageFile, "DataView_OppositeSlayer") 'DataView_OppositeSlayer
                f.lblAffected.Text = ReadElement(languageFile, Slayers.lblAffected.Name)
                f.lblNote.Text = ReadElement(languageFile, Slayers.lblNote.Name)
            ElseIf TypeOf translate Is Champions Then
                ' Champions gets File and Exit from the main window's keys, like the default
                ' instance in the full pass.
                Dim f As Champions = CType(translate, Champions)

                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

                ' Stored on this instance.
                f.enableEdit = ReadElement(languageFile, "enableEdit")
                f.disableEdit = ReadElement(languageFile, "disableEdit")

                f.NewChampionToolStripMenuItem.Text = ReadElement(languageFile, Champions.NewChampionToolStripMenuItem.Name)
                f.SaveCurrentChampionToolStripMenuItem.Text = ReadElement(languageFile, Champions.SaveCurrentChampionToolStripMenuItem.Name)

                f.lbl1st.Text = ReadElement(languageFile, Champions.lbl1st.Name)
                f.lbl2nd.Text = ReadElement(languageFile, Champions.lbl2nd.Name)
                f.lbl3rd.Text = ReadElement(languageFile, Champions.lbl3rd.Name)
                f.lbl4th.Text = ReadElement(languageFile, Champions.lbl4th.Name)
                f.lblName.Text = ReadElement(languageFile, Champions.lblName.Name)
                f.lblchampions.Text = ReadElement(languageFile, Champions.lblchampions.Name)
                f.lblChamps.Text = ReadElement(languageFile, Champions.lblchampions.Name)
                f.lbltitle.Text = ReadElement(languageFile, Champions.lbltitle.Name)
            ElseIf TypeOf translate Is TamingTable Then
                ' Same headers as the full pass, so a TamingTable opened later matches the default
                ' one.
                Dim f As TamingTable = CType(translate, TamingTable)
                f.lstTaming.Columns(0).Text = ReadElement(languageFile, "TamingTable_Animal")
                ' Same sizing as the full pass: column 0 fits its content and column 4 is fixed at
                ' 200 pixels.
                f.lstTaming.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                f.lstTaming.Columns(1).Text = ReadElement(languageFile, "TamingTable_MinTaming")
                f.lstTaming.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstTaming.Columns(2).Text = ReadElement(languageFile, "TamingTable_MaxTaming")
                f.lstTaming.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstTaming.Columns(3).Text = ReadElement(languageFile, "DataView_TamingSuccess") 'DataView_TamingSuccess
                f.lstTaming.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.lstTaming.Columns(4).Text = ReadElement(languageFile, "DataView_ControlChance") 'DataView_ControlChance
                f.lstTaming.Columns(4).Width = 200



            ElseIf TypeOf translate Is Bestiary Then
                ' The Bestiary branch repeats the full pass for one instance.
                Dim f As Bestiary = CType(translate, Bestiary)
                ' As in the full pass, clear() runs on this instance before its captions are
                ' written.
                f.clear()
                ' Stored on this instance.
                f.enableEdit = ReadElement(languageFile, "enableEdit")
                f.disableEdit = ReadElement(languageFile, "disableEdit")

                ' This branch does not set the File and Exit items of the Bestiary instance.
                f.NewBeastToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.NewBeastToolStripMenuItem.Name)
                f.SaveCurrentBeastToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.SaveCurrentBeastToolStripMenuItem.Name)
                f.AdvancedToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.AdvancedToolStripMenuItem.Name)
                f.TamingTableToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.TamingTableToolStripMenuItem.Name)
                f.ChampionSpawnTableToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.ChampionSpawnTableToolStripMenuItem.Name)
                f.SlayersTableToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.SlayersTableToolStripMenuItem.Name)
                f.PeerlessKeyGuideToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.PeerlessKeyGuideToolStripMenuItem.Name)
                ' The search label uses the main window's QuickSearchLbl key, as in the full pass.
                f.QuickSearchLbl.Text = ReadElement(languageFile, QuickSearchLbl.Name)
                f.lblSpecial.Text = ReadElement(languageFile, Bestiary.lblSpecial.Name)

                ' Every item name used below must also exist on this instance's DataView.
                f.DataView.Items("Name").SubItems(1).Text = ReadElement(languageFile, "DataView_Name")
                f.DataView.Items("SuperSlayer").SubItems(1).Text = ReadElement(languageFile, "DataView_SuperSlayer") 'DataView_SuperSlayer
                f.DataView.Items("Slayer1").SubItems(1).Text = ReadElement(languageFile, "DataView_Slayer")
                f.DataView.Items("Slayer2").SubItems(1).Text = ReadElement(languageFile, "DataView_Slayer")
                f.DataView.Items("OppositeSlayer").SubItems(1).Text = ReadElement(languageFile, "DataView_OppositeSlayer") 'DataView_OppositeSlayer
                f.DataView.Items("Necromancer").SubItems(1).Text = ReadElement(languageFile, "DataView_Necromancer")
                f.DataView.Items("Autodispel").SubItems(1).Text = ReadElement(languageFile, "DataView_Autodispel")
                f.DataView.Items("Breath").SubItems(1).Text = ReadElement(languageFile, "DataView_Breath")
                f.DataView.Items("FoundAt").SubItems(1).Text = ReadElement(languageFile, "DataView_FoundAt")
                f.DataView.Items("FirstSeen").SubItems(1).Text = ReadElement(languageFile, "DataView_FirstSeen") 'DataView_FirstSeen
                f.DataView.Items("Bardable").SubItems(1).Text = ReadElement(languageFile, "DataView_Bardable") 'DataView_Bardable
                f.DataView.Items("BardingDifficulty").SubItems(1).Text = ReadElement(languageFile, "DataView_BardingDifficulty") 'DataView_BardingDifficulty
                f.DataView.Items("ProvokeWith").SubItems(1).Text = ReadElement(languageFile, "DataView_ProvokeWith") 'DataView_ProvokeWith
                f.DataView.Items("BardSuccess").SubItems(1).Text = ReadElement(languageFile, "DataView_BardSuccess") 'DataView_BardSuccess
                f.DataView.Items("BardSuccess").SubItems(2).Text = ReadElement(languageFile, "DataView_BardSuccess_2") 'DataView_BardSuccess_2
                f.DataView.Items("Plain").SubItems(1).Text = ReadElement(languageFile, "DataView_Plain")
                f.DataView.Items("Exceptional").SubItems(1).Text = ReadElement(languageFile, "DataView_Exceptional")
                f.DataView.Items("Slayer").SubItems(1).Text = ReadElement(languageFile, "DataView_Slayer2") 'DataView_Slayer2
                f.DataView.Items("Tamable").SubItems(1).Text = ReadElement(languageFile, "DataView_Tamable")
                f.DataView.Items("Taming").SubItems(1).Text = ReadElement(languageFile, "DataView_Taming")
                f.DataView.Items("TamingSuccess").SubItems(1).Text = ReadElement(languageFile, "DataView_TamingSuccess") 'DataView_TamingSuccess
                f.DataView.Items("ControlChance").SubItems(1).Text = ReadElement(languageFile, "DataView_ControlChance") 'DataView_ControlChance
                f.DataView.Items("HalfStat").SubItems(1).Text = ReadElement(languageFile, "DataView_HalfStat") 'DataView_HalfStat
                f.DataView.Items("FreeControl").SubItems(1).Text = ReadElement(languageFile, "DataView_FreeControl") 'DataView_FreeControl
                f.DataView.Items("Slots").SubItems(1).Text = ReadElement(languageFile, "DataView_Slots") 'DataView_Slots
                f.DataView.Items("PackInstinct").SubItems(1).Text = ReadElement(languageFile, "DataView_PackInstinct") 'DataView_PackInstinct
                f.DataView.Items("Food").SubItems(1).Text = ReadElement(languageFile, "DataView_Food")

                ' DamageData captions, same keys as the full pass.
                f.DamageData.Items("Resistances").SubItems(1).Text = ReadElement(languageFile, "DamageData_Resistances")
                f.DamageData.Items("DamageType").SubItems(1).Text = ReadElement(languageFile, "DamageData_DamageType")
                f.DamageData.Items("BaseDamage").SubItems(1).Text = ReadElement(languageFile, "lblWeaponDamage")

                ' These six keys are read again here and not copied from the main-window labels.
                f.StatSkillList.Items("Hits").SubItems(1).Text = ReadElement(languageFile, "HPlbl")
                f.StatSkillList.Items("Stamina").SubItems(1).Text = ReadElement(languageFile, "staminaLbl")
                f.StatSkillList.Items("Mana").SubItems(1).Text = ReadElement(languageFile, "ManaLbl")
                f.StatSkillList.Items("Str").SubItems(1).Text = ReadElement(languageFile, "StrLBL")
                f.StatSkillList.Items("Dex").SubItems(1).Text = ReadElement(languageFile, "DexLBL")
                f.StatSkillList.Items("Int").SubItems(1).Text = ReadElement(languageFile, "IntLBL")
                ' The skill captions are fields from an earlier full pass and are not re-read
                ' here.
                f.StatSkillList.Items("Wrest").SubItems(1).Text = wrestling
                f.StatSkillList.Items("Tact").SubItems(1).Text = tactics
                f.StatSkillList.Items("ResSpell").SubItems(1).Text = ResSpell
                f.StatSkillList.Items("Anat").SubItems(1).Text = anatomy
                f.StatSkillList.Items("Pois").SubItems(1).Text = poisoning
                f.StatSkillList.Items("Heal").SubItems(1).Text = healing
                f.StatSkillList.Items("Mage").SubItems(1).Text = magery
                f.StatSkillList.Items("EvalInt").SubItems(1).Text = evaluatingIntelligence
                f.StatSkillList.Items("Medit").SubItems(1).Text = meditatio
                ' This branch does not read yes and no. They come from the last full or MainFrm
                ' pass.
                f.yesnocombo.Items.Clear()
                f.yesnocombo.Items.Add(yes)
                f.yesnocombo.Items.Add(no)
                ' Same menu keys as the full pass.
                f.ChangeImageToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.ChangeImageToolStripMenuItem.Name)
                f.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, Bestiary.SaveAsToolStripMenuItem.Name)

            ElseIf TypeOf translate Is Skill_Training Then
                Dim f As Skill_Training = CType(translate, Skill_Training)

                ' File and Exit read the main window's keys.
                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.SaveCurrentBeastToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
                f.SaveCurrentBeastToolStripMenuItem.Text = ReadElement(languageFile, Skill_Training.SaveCurrentBeastToolStripMenuItem.Name)
                ' Stored on this instance.
                f.enableEdit = ReadElement(languageFile, "enableEdit")
                f.disableEdit = ReadElement(languageFile, "disableEdit")

            ElseIf TypeOf translate Is AutoSuitMaker Then
                ' Same members as the full pass sets on the default AutoSuitMaker.
                Dim f As AutoSuitMaker = CType(translate, AutoSuitMaker)
                f.Props.Text = ReadElement(languageFile, "Props")
                f.Values.Text = ReadElement(languageFile, "Vals")
                f.Item = ReadElement(languageFile, "Its")
                f.Search.Text = ReadElement(languageFile, AutoSuitMaker.Search.Name)
                f.Ok.Text = ReadElement(languageFile, OK.Name)
                ' Cancel borrows the CancelPet key, as in the full pass.
                f.Cancel.Text = ReadElement(languageFile, CancelPet.Name)

                f.ToLBL.Text = ReadElement(languageFile, AutoSuitMaker.ToLBL.Name)

                ' Resist abbreviations from an earlier full pass; this branch does not read them.
                f.PhLBL.Text = PhR
                f.FiLBL.Text = FiR
                f.CoLBL.Text = CoR
                f.PoLBL.Text = PoR
                f.EnLBL.Text = EnR

            ElseIf TypeOf translate Is MainFrm Then

                ' Unqualified names here refer to the instance running this method, not to
                ' translate, which only selects this branch. Only the main window's own texts are
                ' refreshed, plus Requirements, yes, no, petJudice, the pet rows and langLayers.
                ' Tool windows and the other stored strings keep their earlier values.
                FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                ' Same main-window menu keys as the full pass.
                EditItemToolStripMenuItem.Text = ReadElement(languageFile, EditItemToolStripMenuItem.Name)
                NewItemToolStripMenuItem.Text = ReadElement(languageFile, "NEWtext")
                RemoveToolStripMenuItem.Text = ReadElement(languageFile, "NONEtext")

                ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

                ' Tools menu items each read their own Name.
                ToolsToolStripMenuItem.Text = ReadElement(languageFile, ToolsToolStripMenuItem.Name)
                ImportCharacterToolStripMenuItem.Text = ReadElement(languageFile, ImportCharacterToolStripMenuItem.Name)
                ExportCharacterToolStripMenuItem.Text = ReadElement(languageFile, ExportCharacterToolStripMenuItem.Name)
                SaveCurrentCharacterToolStripMenuItem.Text = ReadElement(languageFile, SaveCurrentCharacterToolStripMenuItem.Name)
                NewCharMenu.Text = ReadElement(languageFile, NewCharMenu.Name)
                UOHeraldToolStripMenuItem.Text = ReadElement(languageFile, UOHeraldToolStripMenuItem.Name)
                UOJapanToolStripMenuItem.Text = ReadElement(languageFile, UOJapanToolStripMenuItem.Name)
                ' LoadCharacterToolStripMenuItem is the last item of this group in this branch.
                LoadCharacterToolStripMenuItem.Text = ReadElement(languageFile, LoadCharacterToolStripMenuItem.Name)

                ' The full pass also sets LoadRecentCharacterToolStripMenuItem,
                ' PasswordsGeneratorToolStripMenuItem and
                ' ImportUOAssistItemStreamToolStripMenuItem, and the tool windows' titles. This
                ' branch sets none of them.
                ItemMakerToolStripMenuItem.Text = ReadElement(languageFile, ItemMakerToolStripMenuItem.Name)
                ItemSetMakerToolStripMenuItem.Text = ReadElement(languageFile, ItemSetMakerToolStripMenuItem.Name)
                PetMakerToolStripMenuItem.Text = ReadElement(languageFile, PetMakerToolStripMenuItem.Name)
                CleanerToolStripMenuItem.Text = ReadElement(languageFile, CleanerToolStripMenuItem.Name)

                InfoToolStripMenuItem.Text = ReadElement(languageFile, InfoToolStripMenuItem.Name)

                ThirdPartyToolsToolStripMenuItem.Text = ReadElement(languageFile, ThirdPartyToolsToolStripMenuItem.Name)
                CollectorsLibraryToolStripMenuItem.Text = ReadElement(languageFile, CollectorsLibraryToolStripMenuItem.Name)
                BestiaryToolStripMenuItem.Text = ReadElement(languageFile, BestiaryToolStripMenuItem.Name)

                ' Character name and avatar menu items.
                CharNameLbl.Text = ReadElement(languageFile, CharNameLbl.Name)
                ChangeAvatarToolStripMenuItem.Text = ReadElement(languageFile, ChangeAvatarToolStripMenuItem.Name)
                SaveAsToolStripMenuItem.Text = ReadElement(languageFile, SaveAsToolStripMenuItem.Name)
                RemoveToolStripMenuItem1.Text = ReadElement(languageFile, RemoveToolStripMenuItem1.Name)

                lblTotalDI.Text = ReadElement(languageFile, lblTotalDI.Name)
                lblcappedDI.Text = ReadElement(languageFile, lblcappedDI.Name)
                lblStaminaTestbar.Text = ReadElement(languageFile, lblStaminaTestbar.Name)
                lblSwingDelay.Text = ReadElement(languageFile, lblSwingDelay.Name)
                MeddableMR.Text = ReadElement(languageFile, MeddableMR.Name)
                NONMeddableMR.Text = ReadElement(languageFile, NONMeddableMR.Name)
                passiveMagerySpelldamagelbl.Text = ReadElement(languageFile, passiveMagerySpelldamagelbl.Name)
                passiveMysticismpelldamagelbl.Text = ReadElement(languageFile, passiveMysticismpelldamagelbl.Name)
                lblspellsuccesstitle.Text = ReadElement(languageFile, lblspellsuccesstitle.Name)
                lblskill.Text = ReadElement(languageFile, lblskill.Name)
                lblspell.Text = ReadElement(languageFile, lblspell.Name)
                lblsuccess.Text = ReadElement(languageFile, lblsuccess.Name)
                lblmana.Text = ReadElement(languageFile, lblmana.Name)

                ' Same SPELL and DAMAGE headers as the full pass.
                MagerySDI.Columns(0).Text = ReadElement(languageFile, "SPELL")
                SpellweavingSDI.Columns(0).Text = ReadElement(languageFile, "SPELL")
                MysticismSDI.Columns(0).Text = ReadElement(languageFile, "SPELL")
                MagerySDI.Columns(1).Text = ReadElement(languageFile, "DAMAGE")
                SpellweavingSDI.Columns(1).Text = ReadElement(languageFile, "DAMAGE")
                MysticismSDI.Columns(1).Text = ReadElement(languageFile, "DAMAGE")
                ' Group captions.
                grpCombat.Text = ReadElement(languageFile, grpCombat.Name)
                grpMagic.Text = ReadElement(languageFile, grpMagic.Name)
                grpHealing.Text = ReadElement(languageFile, grpHealing.Name)
                grpVeterinary.Text = ReadElement(languageFile, grpVeterinary.Name)
                grpFireHorn.Text = ReadElement(languageFile, grpFireHorn.Name)


                ' Healing and veterinary labels, same keys as the full pass.
                lblPVP.Text = ReadElement(languageFile, lblPVP.Name)
                lblPVM.Text = ReadElement(languageFile, lblPVM.Name)
                lblVet.Text = ReadElement(languageFile, lblVet.Name)
                lblHeal.Text = ReadElement(languageFile, lblHeal.Name)
                lblDamHeal.Text = ReadElement(languageFile, lblDamHeal.Name)
                lblDamVet.Text = ReadElement(languageFile, lblDamVet.Name)
                lblSuccessHeal.Text = ReadElement(languageFile, lblSuccessHeal.Name)
                lblSuccessVet.Text = ReadElement(languageFile, lblSuccessVet.Name)
                lblHealselftime.Text = ReadElement(languageFile, lblHealselftime.Name)
                lblhealothertime.Text = ReadElement(languageFile, lblhealothertime.Name)
                lblVetTime.Text = ReadElement(languageFile, lblVetTime.Name)
                lblLessH.Text = ReadElement(languageFile, lblLessH.Name)
                lblLessV.Text = ReadElement(languageFile, lblLessV.Name)
                lblPoisH.Text = ReadElement(languageFile, lblPoisH.Name)
                lblPoisV.Text = ReadElement(languageFile, lblPoisV.Name)
                lblGpoisH.Text = ReadElement(languageFile, lblGpoisH.Name)
                lblGpoisV.Text = ReadElement(languageFile, lblGpoisV.Name)
                lblDpoisH.Text = ReadElement(languageFile, lblDpoisH.Name)
                lblDpoisV.Text = ReadElement(languageFile, lblDpoisV.Name)
                lblLpoisH.Text = ReadElement(languageFile, lblLpoisH.Name)
                lblLpoisV.Text = ReadElement(languageFile, lblLpoisV.Name)
                lblcressH.Text = ReadElement(languageFile, lblcressH.Name)
                lblcressV.Text = ReadElement(languageFile, lblcressV.Name)

                ' Combat labels.
                lbldamage.Text = ReadElement(languageFile, lbldamage.Name)
                lblEnemyCombat.Text = ReadElement(languageFile, lblEnemyCombat.Name)
                lblenemyDCI.Text = ReadElement(languageFile, lblenemyDCI.Name)
                lblenemyHCI.Text = ReadElement(languageFile, lblenemyHCI.Name)
                lblChanceGetHit.Text = ReadElement(languageFile, lblChanceGetHit.Name)
                lblchancehit.Text = ReadElement(languageFile, lblchancehit.Name)


                ' ShardLbl is not set in this branch.
                StrLBL.Text = ReadElement(languageFile, StrLBL.Name)
                DexLBL.Text = ReadElement(languageFile, DexLBL.Name)
                IntLBL.Text = ReadElement(languageFile, IntLBL.Name)
                SoulstonesLBL.Text = ReadElement(languageFile, SoulstonesLBL.Name)
                StatLabel.Text = ReadElement(languageFile, StatLabel.Name)
                SkillLabel.Text = ReadElement(languageFile, SkillLabel.Name)
                lblremaining.Text = ReadElement(languageFile, lblremaining.Name)
                HPlbl.Text = ReadElement(languageFile, HPlbl.Name)
                staminaLbl.Text = ReadElement(languageFile, staminaLbl.Name)
                ManaLbl.Text = ReadElement(languageFile, ManaLbl.Name)
                WeightLBL.Text = ReadElement(languageFile, WeightLBL.Name)
                SkillTableLbl.Text = ReadElement(languageFile, SkillTableLbl.Name)
                ' Import labels.
                UOAImport.Text = ReadElement(languageFile, UOAImport.Name)
                ECImport.Text = ReadElement(languageFile, ECImport.Name)
                lbltotalspelldamage.Text = ReadElement(languageFile, lbltotalspelldamage.Name)
                lblArcaneCircle.Text = ReadElement(languageFile, lblArcaneCircle.Name)

                ' Crafting texts, with header sizing after each Text assignment.
                CraftingInfo.Text = ReadElement(languageFile, "CraftingInfo")
                lblChooseSkill.Text = ReadElement(languageFile, "ChooseSkill")
                lstcraftitems.Columns(0).Text = ReadElement(languageFile, "ItemNamelbl")
                lstcraftitems.Columns(1).Text = ReadElement(languageFile, "Recipe")
                lstcraftitems.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                lstcraftitems.Columns(2).Text = ReadElement(languageFile, "MinSkill")
                lstcraftitems.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                lstcraftitems.Columns(3).Text = ReadElement(languageFile, "SuccessChance")
                lstcraftitems.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                lstcraftitems.Columns(4).Text = ReadElement(languageFile, "ExceptionalChance")
                lstcraftitems.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

                ' yes and no are refreshed here, but no combo is refilled in this branch. A
                ' Bestiary takes the new values when it gets its own refresh.
                Requirements = ReadElement(languageFile, "Requirements")
                yes = ReadElement(languageFile, "yes")
                no = ReadElement(languageFile, "no")


                ' Search label and status texts.
                QuickSearchLbl.Text = ReadElement(languageFile, QuickSearchLbl.Name)
                AlreadyApplied.Text = ReadElement(languageFile, AlreadyApplied.Name)
                SelectOne.Text = ReadElement(languageFile, SelectOne.Name)


                ' Rebuilt from the labels set in this branch; indexes follow the order of the Add
                ' calls.
                langLayers = New List(Of String)

                ' Same 21 entries in the same order as the full pass.
                HeadLbl.Text = ReadElement(languageFile, HeadLbl.Name)
                langLayers.Add(HeadLbl.Text)
                EarsLbl.Text = ReadElement(languageFile, EarsLbl.Name)
                langLayers.Add(EarsLbl.Text)
                NeckLbl.Text = ReadElement(languageFile, NeckLbl.Name)
                langLayers.Add(NeckLbl.Text)
                TalismanLbl.Text = ReadElement(languageFile, TalismanLbl.Name)
                langLayers.Add(TalismanLbl.Text)
                ShirtLbl.Text = ReadElement(languageFile, ShirtLbl.Name)
                langLayers.Add(ShirtLbl.Text)
                SashLbl.Text = ReadElement(languageFile, SashLbl.Name)
                langLayers.Add(SashLbl.Text)
                ArmorLbl.Text = ReadElement(languageFile, ArmorLbl.Name)
                langLayers.Add(ArmorLbl.Text)
                RobeLbl.Text = ReadElement(languageFile, RobeLbl.Name)
                langLayers.Add(RobeLbl.Text)
                CloakLbl.Text = ReadElement(languageFile, CloakLbl.Name)
                langLayers.Add(CloakLbl.Text)
                BeltLbl.Text = ReadElement(languageFile, BeltLbl.Name)
                langLayers.Add(BeltLbl.Text)
                ArmsLbl.Text = ReadElement(languageFile, ArmsLbl.Name)
                langLayers.Add(ArmsLbl.Text)
                GlovesLbl.Text = ReadElement(languageFile, GlovesLbl.Name)
                langLayers.Add(GlovesLbl.Text)
                RingLbl.Text = ReadElement(languageFile, RingLbl.Name)
                langLayers.Add(RingLbl.Text)
                BraceletLbl.Text = ReadElement(languageFile, BraceletLbl.Name)
                langLayers.Add(BraceletLbl.Text)
                WeaponLbl.Text = ReadElement(languageFile, WeaponLbl.Name)
                langLayers.Add(WeaponLbl.Text)
                ShieldLbl.Text = ReadElement(languageFile, ShieldLbl.Name)
                langLayers.Add(ShieldLbl.Text)
                PantsLbl.Text = ReadElement(languageFile, PantsLbl.Name)
                langLayers.Add(PantsLbl.Text)
                SkirtLbl.Text = ReadElement(languageFile, SkirtLbl.Name)
                langLayers.Add(SkirtLbl.Text)
                ShoesLbl.Text = ReadElement(languageFile, ShoesLbl.Name)
                langLayers.Add(ShoesLbl.Text)
                ' Instrument and Decorative come straight from the file.
                langLayers.Add(ReadElement(languageFile, "Instrument"))
                langLayers.Add(ReadElement(languageFile, "Decorative"))

                ' Pet labels.
                PetTypelbl.Text = ReadElement(languageFile, PetTypelbl.Name)
                yourpetnamelbl.Text = ReadElement(languageFile, yourpetnamelbl.Name)
                lbltamechance.Text = ReadElement(languageFile, lbltamechance.Name)
                lblControlChance.Text = ReadElement(languageFile, lblControlChance.Name)

                ' Option texts.
                RaceBox.Text = ReadElement(languageFile, RaceBox.Name)
                SkillBox.Text = ReadElement(languageFile, SkillBox.Name)
                SetBox.Text = ReadElement(languageFile, SetBox.Name)
                ItemBox.Text = ReadElement(languageFile, ItemBox.Name)
                SpellsBox.Text = ReadElement(languageFile, SpellsBox.Name)
                ShowReal.Text = ReadElement(languageFile, ShowReal.Name)
                ShowOvercap.Text = ReadElement(languageFile, ShowOvercap.Name)
                DivineFury.Text = ReadElement(languageFile, DivineFury.Name)
                ReactiveArmor.Text = ReadElement(languageFile, ReactiveArmor.Name)
                Protection.Text = ReadElement(languageFile, Protection.Name)
                MagicReflection.Text = ReadElement(languageFile, MagicReflection.Name)
                LichForm.Text = ReadElement(languageFile, LichForm.Name)
                WraithForm.Text = ReadElement(languageFile, WraithForm.Name)
                VampiricEmbrace.Text = ReadElement(languageFile, VampiricEmbrace.Name)
                HorrificBeast.Text = ReadElement(languageFile, HorrificBeast.Name)
                StoneForm.Text = ReadElement(languageFile, StoneForm.Name)
                chkArcaneempowerment.Text = ReadElement(languageFile, chkArcaneempowerment.Name)
                chkReaperform.Text = ReadElement(languageFile, chkReaperform.Name)

                ' Skill action texts.
                AddSkill.Text = ReadElement(languageFile, AddSkill.Name)
                Removeskill.Text = ReadElement(languageFile, Removeskill.Name)
                soulstoneSkill.Text = ReadElement(languageFile, soulstoneSkill.Name)
                Absorb.Text = ReadElement(languageFile, Absorb.Name)
                Destroy.Text = ReadElement(languageFile, Destroy.Name)
                learnskillmenu.Text = ReadElement(languageFile, learnskillmenu.Name)
                AdvancedSearch.Text = ReadElement(languageFile, AdvancedSearch.Name)

                ' Only the main window's OK buttons are set. Other windows' OK buttons keep their
                ' text.
                OK.Text = ReadElement(languageFile, OK.Name)
                SaveCaps.Text = ReadElement(languageFile, SaveCaps.Name)
                btnDropItems.Text = ReadElement(languageFile, btnDropItems.Name)
                btnCloneEquipment.Text = ReadElement(languageFile, btnCloneEquipment.Name)
                btnResetCircle.Text = ReadElement(languageFile, btnResetCircle.Name)
                OKpet.Text = ReadElement(languageFile, OK.Name)

                ' SkillListView headers.
                SkillListView.Columns(0).Text = ReadElement(languageFile, "Skills")
                SkillListView.Columns(1).Text = ReadElement(languageFile, "Value")
                SkillListView.Columns(2).Text = ReadElement(languageFile, "Bonus")
                SkillListView.Columns(3).Text = ReadElement(languageFile, "Cap")
                SkillListView.Columns(4).Text = ReadElement(languageFile, "Total")

                ' Mod headers.
                VisibleMods.Columns(0).Text = ReadElement(languageFile, "Prop1")
                VisibleMods.Columns(1).Text = ReadElement(languageFile, "Tot1")
                VisibleMods.Columns(2).Text = ReadElement(languageFile, "Cp1")
                PropertyTotal.Columns(0).Text = ReadElement(languageFile, "Prop2")
                PropertyTotal.Columns(1).Text = ReadElement(languageFile, "Tot2")
                PropertyTotal.Columns(2).Text = ReadElement(languageFile, "Cp2")

                ' Mypet headers.
                Mypet.Columns(0).Text = ReadElement(languageFile, "Attribute")
                Mypet.Columns(1).Text = ReadElement(languageFile, "MinValue")
                Mypet.Columns(2).Text = ReadElement(languageFile, "YourValue")
                Mypet.Columns(3).Text = ReadElement(languageFile, "MaxValue")

                ' Read before the pet rows, which put piece 0 into row 26.
                petJudice = ReadElement(languageFile, "petJudice")

                ' Same row layout as the full pass: rows 12, 24, 25 and 26, counted with blank
                ' pieces included. Keep the two loops in step when either changes.
                temp = ReadElement(languageFile, "PetLines")
                ' Cleared so repeated refreshes replace the rows.
                Mypet.Items.Clear()
                ' Same bound and split as the full pass.
                For i = 0 To temp.Split("|"c).Length - 1
                    temp2 = Mypet.Items.Add(Trim(temp.Split("|"c)(i)))
                    Select Case i
                        Case 12
                            resDiff = temp2.Text
                            temp2.SubItems.Add("0")
                            temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
                        Case 24
                            petDamage = temp2.Text
                            temp2.SubItems.Add("0 - 0")
                            temp2.SubItems.Add("")
                            temp2.SubItems.Add("")
                            temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        Case 25
                            breathDamage = temp2.Text
                            temp2.SubItems.Add("0")
                            temp2.SubItems.Add("")
                            temp2.SubItems.Add("")
                            temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        Case 26
                            petVal = temp2.Text
                            temp2.SubItems.Add("0/100")
                            ' petJudice piece 0, read a few lines up.
                            temp2.SubItems.Add(petJudice.Split("|"c)(0))
                            temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
                        Case Else
                            If temp2.Text <> "" Then
                                temp2.SubItems.Add("0")
                                temp2.SubItems.Add("0")
                                temp2.SubItems.Add("0")
                                temp2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                            End If
                    End Select
                Next
                ' Sized after the rows are filled.
                Mypet.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                Mypet.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                Mypet.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                Mypet.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

                ' Page captions.
                StatSkills.Text = ReadElement(languageFile, StatSkills.Name)
                Equipment.Text = ReadElement(languageFile, Equipment.Name)
                AdvancedInfo.Text = ReadElement(languageFile, AdvancedInfo.Name)
                MyStable.Text = ReadElement(languageFile, MyStable.Name)
                Notes.Text = ReadElement(languageFile, Notes.Name)
                SpellDamage.Text = ReadElement(languageFile, SpellDamage.Name)


                ' Race texts.
                human.Text = ReadElement(languageFile, human.Name)
                elf.Text = ReadElement(languageFile, elf.Name)
                gargoyle.Text = ReadElement(languageFile, gargoyle.Name)
            ElseIf TypeOf translate Is Passwords Then
                ' Passwords labels.
                Dim f As Passwords = CType(translate, Passwords)
                ' petJudice is not read in this branch. It holds whatever the last full or
                ' main-window pass stored, and it needs at least five '|'-separated pieces here
                ' too.
                f.badlbl.Text = petJudice.Split("|"c)(1)
                f.goodlbl.Text = petJudice.Split("|"c)(3)
                f.excellentlbl.Text = petJudice.Split("|"c)(4)
                ' Keys come from the default instance's Names.
                f.userlbl.Text = ReadElement(languageFile, Passwords.userlbl.Name)
                f.otpionalLBL.Text = ReadElement(languageFile, Passwords.otpionalLBL.Name)
                f.passwordLBL.Text = ReadElement(languageFile, Passwords.passwordLBL.Name)
                f.chkPassword.Text = ReadElement(languageFile, Passwords.chkPassword.Name)
                f.charNumLbl.Text = ReadElement(languageFile, Passwords.charNumLbl.Name)
                f.btnGenerate.Text = ReadElement(languageFile, Passwords.btnGenerate.Name)
                f.lblEAaccountMan.Text = ReadElement(languageFile, Passwords.lblEAaccountMan.Name)
            ElseIf TypeOf translate Is Item_Maker Then
                ' Item_Maker branch.
                Dim f As Item_Maker = CType(translate, Item_Maker)
                ' The window title reuses the main window's menu key for this tool. The other
                ' tool-window branches do the same.
                f.Text = ReadElement(languageFile, ItemMakerToolStripMenuItem.Name)
                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

                f.NewItemToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.NewItemToolStripMenuItem.Name)
                f.SaveCurrentItemToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.SaveCurrentItemToolStripMenuItem.Name)
                f.MaterialsBonusReferenceToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.MaterialsBonusReferenceToolStripMenuItem.Name)
                f.LoadItemToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.LoadItemToolStripMenuItem.Name)
                f.AdvancedToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.AdvancedToolStripMenuItem.Name)
                f.ChangeImageToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ChangeImageToolStripMenuItem.Name)
                f.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.SaveAsToolStripMenuItem.Name)

                f.ItemNamelbl.Text = ReadElement(languageFile, Item_Maker.ItemNamelbl.Name)
                f.LayerLbl.Text = ReadElement(languageFile, Item_Maker.LayerLbl.Name)
                f.Imbuinglbl.Text = ReadElement(languageFile, Item_Maker.Imbuinglbl.Name)
                f.lblCheckInfo.Text = ReadElement(languageFile, Item_Maker.lblCheckInfo.Name)
                f.lblWeaponSpeed.Text = ReadElement(languageFile, Item_Maker.lblWeaponSpeed.Name)
                ' This key comes from f's own label Name, while its neighbours use the default
                ' instance's. Both give the same key, because both forms come from the same
                ' designer code.
                f.lblArmorType.Text = ReadElement(languageFile, f.lblArmorType.Name)
                f.lblShieldType.Text = ReadElement(languageFile, Item_Maker.lblShieldType.Name)
                f.lblBaseWeapons.Text = ReadElement(languageFile, Item_Maker.lblBaseWeapons.Name)
                ' chkStealable.
                f.chkStealable.Text = ReadElement(languageFile, Item_Maker.chkStealable.Name)

                ' Import menu items.
                f.WeaponsLibraryToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.WeaponsLibraryToolStripMenuItem.Name)
                f.ECItemImportToolStripMenuItem1.Text = ReadElement(languageFile, Item_Maker.ECItemImportToolStripMenuItem1.Name)
                f.ECItemImportToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ECItemImportToolStripMenuItem.Name)
                f.ImportItemFromAListToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ImportItemFromAListToolStripMenuItem.Name)

                ' ranged and weapon damage.
                f.ranged.Text = ReadElement(languageFile, Item_Maker.ranged.Name)
                f.lblWeaponDamage.Text = ReadElement(languageFile, Item_Maker.lblWeaponDamage.Name)
                f.Remove.Text = ReadElement(languageFile, Item_Maker.Remove.Name)
                f.Add.Text = ReadElement(languageFile, Item_Maker.Add.Name)
                f.lbldescription.Text = ReadElement(languageFile, Item_Maker.lbldescription.Name)

                ' Property headers.
                f.PropertyList.Columns(0).Text = ReadElement(languageFile, "Props")
                f.PropertyList.Columns(1).Text = ReadElement(languageFile, "Vals")
                f.PropertyList.Columns(2).Text = ReadElement(languageFile, "Cp2")
                ' Only column 1 is sized.
                f.PropertyList.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.HeaderSize)
                ' These two write to the default Item_Maker instance, not to f, whose items were
                ' set above. Referring to the default instance creates it if needed.
                Item_Maker.ChangeImageToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.ChangeImageToolStripMenuItem.Name)
                Item_Maker.SaveAsToolStripMenuItem.Text = ReadElement(languageFile, Item_Maker.SaveAsToolStripMenuItem.Name)
            ElseIf TypeOf translate Is Item_Set_Maker Then
                ' Item_Set_Maker branch.
                Dim f As Item_Set_Maker = CType(translate, Item_Set_Maker)

                f.Text = ReadElement(languageFile, ItemSetMakerToolStripMenuItem.Name)
                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

                f.NewSetToolStripMenuItem.Text = ReadElement(languageFile, Item_Set_Maker.NewSetToolStripMenuItem.Name)
                f.SaveCurrentSetToolStripMenuItem.Text = ReadElement(languageFile, Item_Set_Maker.SaveCurrentSetToolStripMenuItem.Name)
                f.LoadSetToolStripMenuItem.Text = ReadElement(languageFile, Item_Set_Maker.LoadSetToolStripMenuItem.Name)

                f.ItemSetNamelbl.Text = ReadElement(languageFile, Item_Set_Maker.ItemSetNamelbl.Name)

                ' Remove and Add borrow Item_Maker keys.
                f.Remove.Text = ReadElement(languageFile, Item_Maker.Remove.Name)
                f.Add.Text = ReadElement(languageFile, Item_Maker.Add.Name)

                ' Item list headers.
                f.ItemsList.Columns(0).Text = ReadElement(languageFile, "Lay")
                f.ItemsList.Columns(1).Text = ReadElement(languageFile, "Its")
                f.ItemsList.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)

                f.PropertyTotal.Columns(0).Text = ReadElement(languageFile, "Props2")
                f.PropertyTotal.Columns(1).Text = ReadElement(languageFile, "Vals2")
                f.PropertyTotal.Columns(2).Text = ReadElement(languageFile, "Apps")
                f.PropertyTotal.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.HeaderSize)
                f.PropertyTotal.AutoResizeColumn(2, ColumnHeaderAutoResizeStyle.HeaderSize)
                ' Cleared before the refill on the next line.
                f.ApplyTO.Items.Clear()
                f.ApplyTO.Items.AddRange(ReadElement(languageFile, "ApplyTO").Split("|"c))
            ElseIf TypeOf translate Is Pet_Maker Then
                ' Pet_Maker branch.
                Dim f As Pet_Maker = CType(translate, Pet_Maker)
                f.lblTamingReq.Text = ReadElement(languageFile, f.lblTamingReq.Name)
                f.lblWeaponDamage.Text = ReadElement(languageFile, f.lblWeaponDamage.Name)
                f.chkbreath.Text = ReadElement(languageFile, f.chkbreath.Name)

                ' Title uses the Pet Maker menu key.
                f.Text = ReadElement(languageFile, PetMakerToolStripMenuItem.Name)
                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

                f.NewPetToolStripMenuItem.Text = ReadElement(languageFile, Pet_Maker.NewPetToolStripMenuItem.Name)
                f.SaveCurrentPetToolStripMenuItem.Text = ReadElement(languageFile, Pet_Maker.SaveCurrentPetToolStripMenuItem.Name)
                f.LoadPetToolStripMenuItem.Text = ReadElement(languageFile, Pet_Maker.LoadPetToolStripMenuItem.Name)

                ' Property headers.
                f.PropertyList.Columns(0).Text = ReadElement(languageFile, "Attrs")
                f.PropertyList.Columns(1).Text = ReadElement(languageFile, "MinVals")
                f.PropertyList.Columns(2).Text = ReadElement(languageFile, "MaxVals")

                ' PetLines2, read for this form only.
                temp = ReadElement(languageFile, "PetLines2")
                ' Cleared so the rows are replaced.
                f.PropertyList.Items.Clear()
                ' LangPetAttributes is a single field. Refreshing one Pet_Maker rebuilds it from
                ' that form's rows.
                LangPetAttributes = New List(Of String)
                ' Same loop as the full pass.
                For j = 0 To temp.Split("|"c).Length - 1
                    temp3 = f.PropertyList.Items.Add(Trim(temp.Split("|"c)(j)))
                    LangPetAttributes.Add(temp3.Text)
                    If temp3.Text <> "" Then
                        temp3.SubItems.Add(0)
                        temp3.SubItems.Add(0)
                        temp3.SubItems.Add(0)
                        temp3.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                    End If
                Next
                ' Sized to headers.
                f.PropertyList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.PropertyList.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                f.PropertyList.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)


            ElseIf TypeOf translate Is Cleaner Then
                ' Cleaner branch.
                Dim f As Cleaner = CType(translate, Cleaner)
                f.Text = ReadElement(languageFile, CleanerToolStripMenuItem.Name)
                f.FileToolStripMenuItem.Text = ReadElement(languageFile, FileToolStripMenuItem.Name)
                f.ExitToolStripMenuItem.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)

                f.chooseLbl.Text = ReadElement(languageFile, Cleaner.chooseLbl.Name)
                ' LayerLbl key from Item_Maker.
                f.LayerLabel.Text = ReadElement(languageFile, Item_Maker.LayerLbl.Name)
                f.Delete.Text = ReadElement(languageFile, Cleaner.Delete.Name)

                ' CleanerTypes is a field shared with the full pass. Refreshing one Cleaner
                ' replaces it for everyone reading it.
                CleanerTypes = New List(Of String)
                ' The LangCleanerType list on this instance is not refilled here. Only the shared
                ' CleanerTypes list is replaced.
                CleanerTypes.AddRange(ReadElement(languageFile, "CleanerTypes").Split("|"c))
            ElseIf TypeOf translate Is Info Then
                ' Info branch.
                Dim f As Info = CType(translate, Info)

                ' Info's title reuses the Info menu key, and its exit button the Exit key.
                f.Text = ReadElement(languageFile, InfoToolStripMenuItem.Name)
                f.ExitBt.Text = ReadElement(languageFile, ExitToolStripMenuItem.Name)
                ' Info labels use the default instance's Names as keys.
                f.DonateLbl.Text = ReadElement(languageFile, Info.DonateLbl.Name)
                f.Icqstatuslbl.Text = ReadElement(languageFile, Info.Icqstatuslbl.Name)
                f.LangCredits.Text = ReadElement(languageFile, Info.LangCredits.Name)
                f.CoreVersion.Text = ReadElement(languageFile, Info.CoreVersion.Name)
            End If
        End If
        ' Reached after either branch on every run that does not throw, including a form type with
        ' no branch.
        wait(True)
    End Sub

End Class
