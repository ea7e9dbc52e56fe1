<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewCharMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadCharacterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadRecentCharacterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentCharacterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportCharacterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCharacterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemMakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemSetMakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PetMakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BestiaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollectorsLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasswordsGeneratorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportUOAssistItemStreamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableCapsEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UOHeraldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.UOJapanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdPartyToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DEBUGTOOLSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrySplashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.UOUTILITYIMPORTTOOLSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UOUtilityBeastsImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.UOUtilityBeastsFixùToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Equipment = New System.Windows.Forms.TabPage()
        Me.ItemBox = New System.Windows.Forms.GroupBox()
        Me.QuickSearchLbl = New System.Windows.Forms.Label()
        Me.QuickSearch = New System.Windows.Forms.TextBox()
        Me.AdvancedSearch = New System.Windows.Forms.Button()
        Me.ItemList = New System.Windows.Forms.ListBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.PropsPanel = New System.Windows.Forms.Panel()
        Me.ProprsPic = New BaseTools.AdvancedPictureBox()
        Me.ItemName = New System.Windows.Forms.Label()
        Me.PropertyList = New ListViewEx.ListViewEx()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.SetPropsPanel = New System.Windows.Forms.Panel()
        Me.SetName = New System.Windows.Forms.Label()
        Me.SetPropertyList = New ListViewEx.ListViewEx()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.HeadLbl = New System.Windows.Forms.Label()
        Me.HeadItem = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.EarsLbl = New System.Windows.Forms.Label()
        Me.EarsItem = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.NeckLbl = New System.Windows.Forms.Label()
        Me.NeckItem = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TalismanLbl = New System.Windows.Forms.Label()
        Me.TalismanItem = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ShirtLbl = New System.Windows.Forms.Label()
        Me.ShirtItem = New System.Windows.Forms.Button()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.SashLbl = New System.Windows.Forms.Label()
        Me.SashItem = New System.Windows.Forms.Button()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.ArmorLbl = New System.Windows.Forms.Label()
        Me.ArmorItem = New System.Windows.Forms.Button()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.RobeLbl = New System.Windows.Forms.Label()
        Me.RobeItem = New System.Windows.Forms.Button()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.CloakLbl = New System.Windows.Forms.Label()
        Me.CloakItem = New System.Windows.Forms.Button()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.BeltLbl = New System.Windows.Forms.Label()
        Me.BeltItem = New System.Windows.Forms.Button()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.ArmsLbl = New System.Windows.Forms.Label()
        Me.ArmsItem = New System.Windows.Forms.Button()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.GlovesLbl = New System.Windows.Forms.Label()
        Me.GlovesItem = New System.Windows.Forms.Button()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.RingLbl = New System.Windows.Forms.Label()
        Me.RingItem = New System.Windows.Forms.Button()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.BraceletLbl = New System.Windows.Forms.Label()
        Me.BraceletItem = New System.Windows.Forms.Button()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.WeaponLbl = New System.Windows.Forms.Label()
        Me.WeaponItem = New System.Windows.Forms.Button()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.ShieldLbl = New System.Windows.Forms.Label()
        Me.ShieldItem = New System.Windows.Forms.Button()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PantsLbl = New System.Windows.Forms.Label()
        Me.PantsItem = New System.Windows.Forms.Button()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.SkirtLbl = New System.Windows.Forms.Label()
        Me.SkirtItem = New System.Windows.Forms.Button()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.ShoesLbl = New System.Windows.Forms.Label()
        Me.ShoesItem = New System.Windows.Forms.Button()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.SetBox = New System.Windows.Forms.GroupBox()
        Me.Sets = New ListViewEx.ListViewEx()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.SelectOne = New System.Windows.Forms.Label()
        Me.AlreadyApplied = New System.Windows.Forms.Label()
        Me.btnDropItems = New System.Windows.Forms.Button()
        Me.btnCloneEquipment = New System.Windows.Forms.Button()
        Me.txtweaponSpeed = New System.Windows.Forms.TextBox()
        Me.txtweapondamage = New System.Windows.Forms.TextBox()
        Me.VisibleMods = New ListViewEx.ListViewEx()
        Me.Prop1 = New System.Windows.Forms.ColumnHeader()
        Me.Tot1 = New System.Windows.Forms.ColumnHeader()
        Me.Cp1 = New System.Windows.Forms.ColumnHeader()
        Me.PropertyTotal = New ListViewEx.ListViewEx()
        Me.Prop2 = New System.Windows.Forms.ColumnHeader()
        Me.Tot2 = New System.Windows.Forms.ColumnHeader()
        Me.Cp2 = New System.Windows.Forms.ColumnHeader()
        Me.ListViewEx2 = New ListViewEx.ListViewEx()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.Layers = New BaseTools.AutoCompleteCombo()
        Me.ModList = New BaseTools.AutoCompleteCombo()
        Me.MyStable = New System.Windows.Forms.TabPage()
        Me.StableSlots = New System.Windows.Forms.Label()
        Me.Slots = New System.Windows.Forms.GroupBox()
        Me.Slot1 = New System.Windows.Forms.Button()
        Me.Slot2 = New System.Windows.Forms.Button()
        Me.Slot3 = New System.Windows.Forms.Button()
        Me.Slot4 = New System.Windows.Forms.Button()
        Me.Slot5 = New System.Windows.Forms.Button()
        Me.Slot6 = New System.Windows.Forms.Button()
        Me.Slot7 = New System.Windows.Forms.Button()
        Me.Slot8 = New System.Windows.Forms.Button()
        Me.Slot9 = New System.Windows.Forms.Button()
        Me.Slot10 = New System.Windows.Forms.Button()
        Me.Slot11 = New System.Windows.Forms.Button()
        Me.Slot12 = New System.Windows.Forms.Button()
        Me.Slot13 = New System.Windows.Forms.Button()
        Me.Slot14 = New System.Windows.Forms.Button()
        Me.Slot15 = New System.Windows.Forms.Button()
        Me.Slot16 = New System.Windows.Forms.Button()
        Me.PetBox = New System.Windows.Forms.GroupBox()
        Me.PetTypelbl = New System.Windows.Forms.Label()
        Me.PetType = New BaseTools.AutoCompleteCombo()
        Me.yourpetnamelbl = New System.Windows.Forms.Label()
        Me.PetName = New System.Windows.Forms.TextBox()
        Me.tb = New System.Windows.Forms.TextBox()
        Me.Mypet = New ListViewEx.ListViewEx()
        Me.Attribute = New System.Windows.Forms.ColumnHeader()
        Me.MinValue = New System.Windows.Forms.ColumnHeader()
        Me.YourValue = New System.Windows.Forms.ColumnHeader()
        Me.MaxValue = New System.Windows.Forms.ColumnHeader()
        Me.halfStat = New System.Windows.Forms.CheckBox()
        Me.FreeControl = New System.Windows.Forms.CheckBox()
        Me.chkbreath = New System.Windows.Forms.CheckBox()
        Me.lbltamechance = New System.Windows.Forms.Label()
        Me.lbltame = New System.Windows.Forms.Label()
        Me.lblControlChance = New System.Windows.Forms.Label()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.taming = New System.Windows.Forms.TextBox()
        Me.petdamg = New System.Windows.Forms.TextBox()
        Me.OKpet = New System.Windows.Forms.Button()
        Me.PetRemove = New System.Windows.Forms.Button()
        Me.CancelPet = New System.Windows.Forms.Button()
        Me.AdvancedInfo = New System.Windows.Forms.TabPage()
        Me.grpCombat = New System.Windows.Forms.GroupBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.lblSwingDelay = New System.Windows.Forms.Label()
        Me.SwingDelay = New System.Windows.Forms.Label()
        Me.lblTotalDI = New System.Windows.Forms.Label()
        Me.TotalDI = New System.Windows.Forms.Label()
        Me.lblcappedDI = New System.Windows.Forms.Label()
        Me.CappedDI = New System.Windows.Forms.Label()
        Me.lblchancetoblock = New System.Windows.Forms.Label()
        Me.blockChance = New System.Windows.Forms.Label()
        Me.lbldamage = New System.Windows.Forms.Label()
        Me.damage = New System.Windows.Forms.Label()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.lblStaminaTestbar = New System.Windows.Forms.Label()
        Me.StaminaTestbar = New System.Windows.Forms.TrackBar()
        Me.lblActualTestStam = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblEnemyCombat = New System.Windows.Forms.Label()
        Me.enemySkill = New System.Windows.Forms.TextBox()
        Me.lblenemyHCI = New System.Windows.Forms.Label()
        Me.enemyHCI = New System.Windows.Forms.TextBox()
        Me.lblenemyDCI = New System.Windows.Forms.Label()
        Me.enemyDCI = New System.Windows.Forms.TextBox()
        Me.lblchancehit = New System.Windows.Forms.Label()
        Me.chancetoHit = New System.Windows.Forms.Label()
        Me.lblChanceGetHit = New System.Windows.Forms.Label()
        Me.chanceGetHit = New System.Windows.Forms.Label()
        Me.grpFireHorn = New System.Windows.Forms.GroupBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.lblPVP = New System.Windows.Forms.Label()
        Me.fhPVP = New System.Windows.Forms.Label()
        Me.lblPVM = New System.Windows.Forms.Label()
        Me.fhPVM = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.grpMagic = New System.Windows.Forms.GroupBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.MeddableMR = New System.Windows.Forms.Label()
        Me.MRmed = New System.Windows.Forms.Label()
        Me.NONMeddableMR = New System.Windows.Forms.Label()
        Me.MRnonmed = New System.Windows.Forms.Label()
        Me.lblHPR = New System.Windows.Forms.Label()
        Me.hprcalc = New System.Windows.Forms.Label()
        Me.LblSR = New System.Windows.Forms.Label()
        Me.srcalc = New System.Windows.Forms.Label()
        Me.lblspellsuccesstitle = New System.Windows.Forms.Label()
        Me.lblskill = New System.Windows.Forms.Label()
        Me.cmbskill = New BaseTools.AutoCompleteCombo()
        Me.lblspell = New System.Windows.Forms.Label()
        Me.cmbspell = New BaseTools.AutoCompleteCombo()
        Me.btnSpellHelp = New System.Windows.Forms.Button()
        Me.lblsuccess = New System.Windows.Forms.Label()
        Me.lblsuccesschance = New System.Windows.Forms.Label()
        Me.lblmana = New System.Windows.Forms.Label()
        Me.lblmanacost = New System.Windows.Forms.Label()
        Me.grpHealing = New System.Windows.Forms.GroupBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.lblHeal = New System.Windows.Forms.Label()
        Me.lblminMaxHeal = New System.Windows.Forms.Label()
        Me.lblDamHeal = New System.Windows.Forms.Label()
        Me.lblDAMminMaxHeal = New System.Windows.Forms.Label()
        Me.lblSuccessHeal = New System.Windows.Forms.Label()
        Me.lblchanceHeal = New System.Windows.Forms.Label()
        Me.lblHealselftime = New System.Windows.Forms.Label()
        Me.lblhealself = New System.Windows.Forms.Label()
        Me.lblhealothertime = New System.Windows.Forms.Label()
        Me.lblhealother = New System.Windows.Forms.Label()
        Me.lblLessH = New System.Windows.Forms.Label()
        Me.lbllesserH = New System.Windows.Forms.Label()
        Me.lblPoisH = New System.Windows.Forms.Label()
        Me.lblpoisonH = New System.Windows.Forms.Label()
        Me.lblGpoisH = New System.Windows.Forms.Label()
        Me.lblGpoisonH = New System.Windows.Forms.Label()
        Me.lblDpoisH = New System.Windows.Forms.Label()
        Me.lblDpoisonH = New System.Windows.Forms.Label()
        Me.lblLpoisH = New System.Windows.Forms.Label()
        Me.lblLpoisonH = New System.Windows.Forms.Label()
        Me.lblcressH = New System.Windows.Forms.Label()
        Me.lblressH = New System.Windows.Forms.Label()
        Me.grpVeterinary = New System.Windows.Forms.GroupBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.lblVet = New System.Windows.Forms.Label()
        Me.lblminMaxVet = New System.Windows.Forms.Label()
        Me.lblDamVet = New System.Windows.Forms.Label()
        Me.lblDAMminMaxVet = New System.Windows.Forms.Label()
        Me.lblSuccessVet = New System.Windows.Forms.Label()
        Me.lblchanceVet = New System.Windows.Forms.Label()
        Me.lblVetTime = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblLessV = New System.Windows.Forms.Label()
        Me.lbllesserV = New System.Windows.Forms.Label()
        Me.lblPoisV = New System.Windows.Forms.Label()
        Me.lblpoisonV = New System.Windows.Forms.Label()
        Me.lblGpoisV = New System.Windows.Forms.Label()
        Me.lblGpoisonV = New System.Windows.Forms.Label()
        Me.lblDpoisV = New System.Windows.Forms.Label()
        Me.lblDpoisonV = New System.Windows.Forms.Label()
        Me.lblLpoisV = New System.Windows.Forms.Label()
        Me.lblLpoisonV = New System.Windows.Forms.Label()
        Me.lblcressV = New System.Windows.Forms.Label()
        Me.lblressV = New System.Windows.Forms.Label()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.CreatureList = New BaseTools.AutoCompleteCombo()
        Me.FileList = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.Notes = New System.Windows.Forms.TabPage()
        Me.FontSelect = New BaseTools.AutoCompleteCombo()
        Me.Fontsize = New BaseTools.AutoCompleteCombo()
        Me.Bold = New System.Windows.Forms.Button()
        Me.Italic = New System.Windows.Forms.Button()
        Me.Underline = New System.Windows.Forms.Button()
        Me.Strikeout = New System.Windows.Forms.Button()
        Me.alignleft = New System.Windows.Forms.Button()
        Me.aligncenter = New System.Windows.Forms.Button()
        Me.alignright = New System.Windows.Forms.Button()
        Me.ColorPicker1 = New LaMarvin.Windows.Forms.ColorPicker()
        Me.Notepad = New System.Windows.Forms.RichTextBox()
        Me.SpellDamage = New System.Windows.Forms.TabPage()
        Me.SpellDamageTab = New System.Windows.Forms.TabControl()
        Me.MageryTab = New System.Windows.Forms.TabPage()
        Me.MagerySDI = New ListViewEx.ListViewEx()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.SpellweavingTab = New System.Windows.Forms.TabPage()
        Me.SpellweavingSDI = New ListViewEx.ListViewEx()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.MysticismTab = New System.Windows.Forms.TabPage()
        Me.MysticismSDI = New ListViewEx.ListViewEx()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.lbltotalspelldamage = New System.Windows.Forms.Label()
        Me.lbltotalSDI = New System.Windows.Forms.Label()
        Me.passiveMagerySpelldamagelbl = New System.Windows.Forms.Label()
        Me.passiveSDI = New System.Windows.Forms.Label()
        Me.passiveMysticismpelldamagelbl = New System.Windows.Forms.Label()
        Me.passiveSDIMyst = New System.Windows.Forms.Label()
        Me.chkReaperform = New System.Windows.Forms.CheckBox()
        Me.chkArcaneempowerment = New System.Windows.Forms.CheckBox()
        Me.grpSpellbook = New System.Windows.Forms.GroupBox()
        Me.rdbSlayer = New System.Windows.Forms.RadioButton()
        Me.rdbSuperslayer = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.lblArcaneCircle = New System.Windows.Forms.Label()
        Me.lblCircleLevel = New System.Windows.Forms.Label()
        Me.btnResetCircle = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.mago1 = New System.Windows.Forms.PictureBox()
        Me.empty1 = New System.Windows.Forms.PictureBox()
        Me.mago2 = New System.Windows.Forms.PictureBox()
        Me.empty2 = New System.Windows.Forms.PictureBox()
        Me.mago3 = New System.Windows.Forms.PictureBox()
        Me.empty3 = New System.Windows.Forms.PictureBox()
        Me.mago4 = New System.Windows.Forms.PictureBox()
        Me.empty4 = New System.Windows.Forms.PictureBox()
        Me.mago5 = New System.Windows.Forms.PictureBox()
        Me.empty5 = New System.Windows.Forms.PictureBox()
        Me.mago6 = New System.Windows.Forms.PictureBox()
        Me.empty6 = New System.Windows.Forms.PictureBox()
        Me.CraftingInfo = New System.Windows.Forms.TabPage()
        Me.lblChooseSkill = New System.Windows.Forms.Label()
        Me.cmbCraftSkills = New BaseTools.AutoCompleteCombo()
        Me.lstcraftitems = New ListViewEx.ListViewEx()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.lblrequirements = New System.Windows.Forms.Label()
        Me.StatSkills = New System.Windows.Forms.TabPage()
        Me.StatScroll = New System.Windows.Forms.TrackBar()
        Me.CharNameLbl = New System.Windows.Forms.Label()
        Me.CharName = New System.Windows.Forms.TextBox()
        Me.ShardLbl = New System.Windows.Forms.Label()
        Me.ShardList = New BaseTools.AutoCompleteCombo()
        Me.RaceBox = New System.Windows.Forms.GroupBox()
        Me.human = New System.Windows.Forms.RadioButton()
        Me.elf = New System.Windows.Forms.RadioButton()
        Me.gargoyle = New System.Windows.Forms.RadioButton()
        Me.StrLBL = New System.Windows.Forms.Label()
        Me.str = New System.Windows.Forms.TextBox()
        Me.strBonus = New System.Windows.Forms.Label()
        Me.DexLBL = New System.Windows.Forms.Label()
        Me.dex = New System.Windows.Forms.TextBox()
        Me.dexBonus = New System.Windows.Forms.Label()
        Me.IntLBL = New System.Windows.Forms.Label()
        Me.int = New System.Windows.Forms.TextBox()
        Me.intBonus = New System.Windows.Forms.Label()
        Me.StatLabel = New System.Windows.Forms.Label()
        Me.StatCap = New BaseTools.AutoCompleteCombo()
        Me.HPlbl = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.Label()
        Me.hpBonus = New System.Windows.Forms.Label()
        Me.staminaLbl = New System.Windows.Forms.Label()
        Me.Stam = New System.Windows.Forms.Label()
        Me.stamBonus = New System.Windows.Forms.Label()
        Me.ManaLbl = New System.Windows.Forms.Label()
        Me.Mana = New System.Windows.Forms.Label()
        Me.manaBonus = New System.Windows.Forms.Label()
        Me.WeightLBL = New System.Windows.Forms.Label()
        Me.Weight = New System.Windows.Forms.Label()
        Me.avatar = New System.Windows.Forms.PictureBox()
        Me.imageFile = New System.Windows.Forms.TextBox()
        Me.uoaStream = New System.Windows.Forms.TextBox()
        Me.SpellsBox = New System.Windows.Forms.GroupBox()
        Me.Protection = New System.Windows.Forms.CheckBox()
        Me.ReactiveArmor = New System.Windows.Forms.CheckBox()
        Me.MagicReflection = New System.Windows.Forms.CheckBox()
        Me.DivineFury = New System.Windows.Forms.CheckBox()
        Me.WraithForm = New System.Windows.Forms.CheckBox()
        Me.LichForm = New System.Windows.Forms.CheckBox()
        Me.VampiricEmbrace = New System.Windows.Forms.CheckBox()
        Me.HorrificBeast = New System.Windows.Forms.CheckBox()
        Me.StoneForm = New System.Windows.Forms.CheckBox()
        Me.SkillBox = New System.Windows.Forms.GroupBox()
        Me.SkillList = New BaseTools.AutoCompleteCombo()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SopCaps = New BaseTools.AutoCompleteCombo()
        Me.SkillTableLbl = New System.Windows.Forms.Label()
        Me.SkillListView = New ListViewEx.ListViewEx()
        Me.Skills = New System.Windows.Forms.ColumnHeader()
        Me.Value = New System.Windows.Forms.ColumnHeader()
        Me.Bonus = New System.Windows.Forms.ColumnHeader()
        Me.Cap = New System.Windows.Forms.ColumnHeader()
        Me.Total = New System.Windows.Forms.ColumnHeader()
        Me.AddSkill = New System.Windows.Forms.Button()
        Me.Removeskill = New System.Windows.Forms.Button()
        Me.soulstoneSkill = New System.Windows.Forms.Button()
        Me.SaveCaps = New System.Windows.Forms.Button()
        Me.ShowReal = New System.Windows.Forms.CheckBox()
        Me.ShowOvercap = New System.Windows.Forms.CheckBox()
        Me.SkillLabel = New System.Windows.Forms.Label()
        Me.Skillcap = New BaseTools.AutoCompleteCombo()
        Me.SkillTotal = New System.Windows.Forms.TextBox()
        Me.lblremaining = New System.Windows.Forms.Label()
        Me.txtremain = New System.Windows.Forms.TextBox()
        Me.UOAImport = New System.Windows.Forms.Button()
        Me.ECImport = New System.Windows.Forms.Button()
        Me.SoulstonesLBL = New System.Windows.Forms.Label()
        Me.SoulstoneView = New System.Windows.Forms.ListView()
        Me.Absorb = New System.Windows.Forms.Button()
        Me.Destroy = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SavedLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextSkill = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.learnskillmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.avatarmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeAvatarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.OFD2 = New System.Windows.Forms.OpenFileDialog()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.ofdimg = New System.Windows.Forms.OpenFileDialog()
        Me.sfd2 = New System.Windows.Forms.SaveFileDialog()
        Me.TabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Images = New System.Windows.Forms.ImageList(Me.components)
        Me.MagicImages = New System.Windows.Forms.ImageList(Me.components)
        Me.infospell = New System.Windows.Forms.ToolTip(Me.components)
        Me.InfoMods = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Equipment.SuspendLayout()
        Me.ItemBox.SuspendLayout()
        Me.PropsPanel.SuspendLayout()
        Me.SetPropsPanel.SuspendLayout()
        Me.SetBox.SuspendLayout()
        Me.MyStable.SuspendLayout()
        Me.Slots.SuspendLayout()
        Me.PetBox.SuspendLayout()
        Me.AdvancedInfo.SuspendLayout()
        Me.grpCombat.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpFireHorn.SuspendLayout()
        Me.grpMagic.SuspendLayout()
        Me.grpHealing.SuspendLayout()
        Me.grpVeterinary.SuspendLayout()
        Me.Notes.SuspendLayout()
        Me.SpellDamage.SuspendLayout()
        Me.SpellDamageTab.SuspendLayout()
        Me.MageryTab.SuspendLayout()
        Me.SpellweavingTab.SuspendLayout()
        Me.MysticismTab.SuspendLayout()
        Me.grpSpellbook.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.CraftingInfo.SuspendLayout()
        Me.StatSkills.SuspendLayout()
        Me.RaceBox.SuspendLayout()
        Me.SpellsBox.SuspendLayout()
        Me.SkillBox.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMain.SuspendLayout()
        Me.ContextSkill.SuspendLayout()
        Me.avatarmenu.SuspendLayout()
        CType(Me.ProprsPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StaminaTestbar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mago1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empty1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mago2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empty2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mago3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empty3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mago4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empty4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mago5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empty5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mago6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empty6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.avatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ThirdPartyToolsToolStripMenuItem, Me.DEBUGTOOLSToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCharMenu, Me.ToolStripSeparator6, Me.LoadCharacterToolStripMenuItem, Me.LoadRecentCharacterToolStripMenuItem, Me.SaveCurrentCharacterToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportCharacterToolStripMenuItem, Me.ImportCharacterToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewCharMenu
        '
        Me.NewCharMenu.Name = "NewCharMenu"
        Me.NewCharMenu.Text = "New character"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'LoadCharacterToolStripMenuItem
        '
        Me.LoadCharacterToolStripMenuItem.Name = "LoadCharacterToolStripMenuItem"
        Me.LoadCharacterToolStripMenuItem.Text = "Load character"
        '
        'LoadRecentCharacterToolStripMenuItem
        '
        Me.LoadRecentCharacterToolStripMenuItem.Name = "LoadRecentCharacterToolStripMenuItem"
        Me.LoadRecentCharacterToolStripMenuItem.Text = "Load recent character"
        '
        'SaveCurrentCharacterToolStripMenuItem
        '
        Me.SaveCurrentCharacterToolStripMenuItem.Name = "SaveCurrentCharacterToolStripMenuItem"
        Me.SaveCurrentCharacterToolStripMenuItem.Text = "Save current character"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ExportCharacterToolStripMenuItem
        '
        Me.ExportCharacterToolStripMenuItem.Name = "ExportCharacterToolStripMenuItem"
        Me.ExportCharacterToolStripMenuItem.Text = "Export character"
        '
        'ImportCharacterToolStripMenuItem
        '
        Me.ImportCharacterToolStripMenuItem.Name = "ImportCharacterToolStripMenuItem"
        Me.ImportCharacterToolStripMenuItem.Text = "Import character"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemMakerToolStripMenuItem, Me.ItemSetMakerToolStripMenuItem, Me.PetMakerToolStripMenuItem, Me.ToolStripSeparator2, Me.BestiaryToolStripMenuItem, Me.CollectorsLibraryToolStripMenuItem, Me.ToolStripSeparator3, Me.CleanerToolStripMenuItem, Me.PasswordsGeneratorToolStripMenuItem, Me.ToolStripSeparator7, Me.ImportUOAssistItemStreamToolStripMenuItem, Me.EnableCapsEditingToolStripMenuItem, Me.ToolStripSeparator4, Me.ToolStripMenuItem1, Me.ToolStripSeparator10, Me.InfoToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ItemMakerToolStripMenuItem
        '
        Me.ItemMakerToolStripMenuItem.Image = CType(resources.GetObject("ItemMakerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ItemMakerToolStripMenuItem.Name = "ItemMakerToolStripMenuItem"
        Me.ItemMakerToolStripMenuItem.Text = "Item Maker"
        '
        'ItemSetMakerToolStripMenuItem
        '
        Me.ItemSetMakerToolStripMenuItem.Image = CType(resources.GetObject("ItemSetMakerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ItemSetMakerToolStripMenuItem.Name = "ItemSetMakerToolStripMenuItem"
        Me.ItemSetMakerToolStripMenuItem.Text = "Item Set Maker"
        '
        'PetMakerToolStripMenuItem
        '
        Me.PetMakerToolStripMenuItem.Image = CType(resources.GetObject("PetMakerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PetMakerToolStripMenuItem.Name = "PetMakerToolStripMenuItem"
        Me.PetMakerToolStripMenuItem.Text = "Pet Maker"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'BestiaryToolStripMenuItem
        '
        Me.BestiaryToolStripMenuItem.Image = CType(resources.GetObject("BestiaryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BestiaryToolStripMenuItem.Name = "BestiaryToolStripMenuItem"
        Me.BestiaryToolStripMenuItem.Text = "Bestiary"
        '
        'CollectorsLibraryToolStripMenuItem
        '
        Me.CollectorsLibraryToolStripMenuItem.Name = "CollectorsLibraryToolStripMenuItem"
        Me.CollectorsLibraryToolStripMenuItem.Text = "Collector's Library"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'CleanerToolStripMenuItem
        '
        Me.CleanerToolStripMenuItem.Image = CType(resources.GetObject("CleanerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CleanerToolStripMenuItem.Name = "CleanerToolStripMenuItem"
        Me.CleanerToolStripMenuItem.Text = "Cleaner"
        '
        'PasswordsGeneratorToolStripMenuItem
        '
        Me.PasswordsGeneratorToolStripMenuItem.Image = CType(resources.GetObject("PasswordsGeneratorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasswordsGeneratorToolStripMenuItem.Name = "PasswordsGeneratorToolStripMenuItem"
        Me.PasswordsGeneratorToolStripMenuItem.Text = "Passwords Generator"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ImportUOAssistItemStreamToolStripMenuItem
        '
        Me.ImportUOAssistItemStreamToolStripMenuItem.Name = "ImportUOAssistItemStreamToolStripMenuItem"
        Me.ImportUOAssistItemStreamToolStripMenuItem.Text = "Import UOAssist item stream"
        '
        'EnableCapsEditingToolStripMenuItem
        '
        Me.EnableCapsEditingToolStripMenuItem.Name = "EnableCapsEditingToolStripMenuItem"
        Me.EnableCapsEditingToolStripMenuItem.Text = "Enable caps editing"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UOHeraldToolStripMenuItem, Me.ToolStripSeparator11, Me.UOJapanToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Links"
        '
        'UOHeraldToolStripMenuItem
        '
        Me.UOHeraldToolStripMenuItem.Name = "UOHeraldToolStripMenuItem"
        Me.UOHeraldToolStripMenuItem.Text = "UO Herald"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'UOJapanToolStripMenuItem
        '
        Me.UOJapanToolStripMenuItem.Name = "UOJapanToolStripMenuItem"
        Me.UOJapanToolStripMenuItem.Text = "UO Japan"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'ThirdPartyToolsToolStripMenuItem
        '
        Me.ThirdPartyToolsToolStripMenuItem.Name = "ThirdPartyToolsToolStripMenuItem"
        Me.ThirdPartyToolsToolStripMenuItem.Text = "Third-party tools"
        '
        'DEBUGTOOLSToolStripMenuItem
        '
        Me.DEBUGTOOLSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrySplashToolStripMenuItem, Me.ToolStripSeparator14, Me.UOUTILITYIMPORTTOOLSToolStripMenuItem})
        Me.DEBUGTOOLSToolStripMenuItem.Name = "DEBUGTOOLSToolStripMenuItem"
        Me.DEBUGTOOLSToolStripMenuItem.Text = "DEBUG tools"
        Me.DEBUGTOOLSToolStripMenuItem.Visible = False
        '
        'TrySplashToolStripMenuItem
        '
        Me.TrySplashToolStripMenuItem.Name = "TrySplashToolStripMenuItem"
        Me.TrySplashToolStripMenuItem.Text = "Try splash"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'UOUTILITYIMPORTTOOLSToolStripMenuItem
        '
        Me.UOUTILITYIMPORTTOOLSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UOUtilityBeastsImportToolStripMenuItem, Me.ToolStripSeparator12, Me.UOUtilityBeastsFixùToolStripMenuItem})
        Me.UOUTILITYIMPORTTOOLSToolStripMenuItem.Name = "UOUTILITYIMPORTTOOLSToolStripMenuItem"
        Me.UOUTILITYIMPORTTOOLSToolStripMenuItem.Text = "UO Utility import tools"
        '
        'UOUtilityBeastsImportToolStripMenuItem
        '
        Me.UOUtilityBeastsImportToolStripMenuItem.Name = "UOUtilityBeastsImportToolStripMenuItem"
        Me.UOUtilityBeastsImportToolStripMenuItem.Text = "Beasts import"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'UOUtilityBeastsFixùToolStripMenuItem
        '
        Me.UOUtilityBeastsFixùToolStripMenuItem.Name = "UOUtilityBeastsFixùToolStripMenuItem"
        Me.UOUtilityBeastsFixùToolStripMenuItem.Text = "Beasts fix"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.StatSkills)
        Me.TabControl1.Controls.Add(Me.Equipment)
        Me.TabControl1.Controls.Add(Me.MyStable)
        Me.TabControl1.Controls.Add(Me.AdvancedInfo)
        Me.TabControl1.Controls.Add(Me.Notes)
        Me.TabControl1.Controls.Add(Me.SpellDamage)
        Me.TabControl1.Controls.Add(Me.CraftingInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.TabImages
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 644)
        '
        'Equipment
        '
        Me.Equipment.Controls.Add(Me.ItemBox)
        Me.Equipment.Controls.Add(Me.PropsPanel)
        Me.Equipment.Controls.Add(Me.SetPropsPanel)
        Me.Equipment.Controls.Add(Me.PictureBox1)
        Me.Equipment.Controls.Add(Me.HeadLbl)
        Me.Equipment.Controls.Add(Me.HeadItem)
        Me.Equipment.Controls.Add(Me.PictureBox2)
        Me.Equipment.Controls.Add(Me.EarsLbl)
        Me.Equipment.Controls.Add(Me.EarsItem)
        Me.Equipment.Controls.Add(Me.PictureBox3)
        Me.Equipment.Controls.Add(Me.NeckLbl)
        Me.Equipment.Controls.Add(Me.NeckItem)
        Me.Equipment.Controls.Add(Me.PictureBox4)
        Me.Equipment.Controls.Add(Me.TalismanLbl)
        Me.Equipment.Controls.Add(Me.TalismanItem)
        Me.Equipment.Controls.Add(Me.PictureBox5)
        Me.Equipment.Controls.Add(Me.ShirtLbl)
        Me.Equipment.Controls.Add(Me.ShirtItem)
        Me.Equipment.Controls.Add(Me.PictureBox6)
        Me.Equipment.Controls.Add(Me.SashLbl)
        Me.Equipment.Controls.Add(Me.SashItem)
        Me.Equipment.Controls.Add(Me.PictureBox7)
        Me.Equipment.Controls.Add(Me.ArmorLbl)
        Me.Equipment.Controls.Add(Me.ArmorItem)
        Me.Equipment.Controls.Add(Me.PictureBox8)
        Me.Equipment.Controls.Add(Me.RobeLbl)
        Me.Equipment.Controls.Add(Me.RobeItem)
        Me.Equipment.Controls.Add(Me.PictureBox9)
        Me.Equipment.Controls.Add(Me.CloakLbl)
        Me.Equipment.Controls.Add(Me.CloakItem)
        Me.Equipment.Controls.Add(Me.PictureBox10)
        Me.Equipment.Controls.Add(Me.BeltLbl)
        Me.Equipment.Controls.Add(Me.BeltItem)
        Me.Equipment.Controls.Add(Me.PictureBox11)
        Me.Equipment.Controls.Add(Me.ArmsLbl)
        Me.Equipment.Controls.Add(Me.ArmsItem)
        Me.Equipment.Controls.Add(Me.PictureBox12)
        Me.Equipment.Controls.Add(Me.GlovesLbl)
        Me.Equipment.Controls.Add(Me.GlovesItem)
        Me.Equipment.Controls.Add(Me.PictureBox13)
        Me.Equipment.Controls.Add(Me.RingLbl)
        Me.Equipment.Controls.Add(Me.RingItem)
        Me.Equipment.Controls.Add(Me.PictureBox14)
        Me.Equipment.Controls.Add(Me.BraceletLbl)
        Me.Equipment.Controls.Add(Me.BraceletItem)
        Me.Equipment.Controls.Add(Me.PictureBox15)
        Me.Equipment.Controls.Add(Me.WeaponLbl)
        Me.Equipment.Controls.Add(Me.WeaponItem)
        Me.Equipment.Controls.Add(Me.PictureBox16)
        Me.Equipment.Controls.Add(Me.ShieldLbl)
        Me.Equipment.Controls.Add(Me.ShieldItem)
        Me.Equipment.Controls.Add(Me.PictureBox17)
        Me.Equipment.Controls.Add(Me.PantsLbl)
        Me.Equipment.Controls.Add(Me.PantsItem)
        Me.Equipment.Controls.Add(Me.PictureBox18)
        Me.Equipment.Controls.Add(Me.SkirtLbl)
        Me.Equipment.Controls.Add(Me.SkirtItem)
        Me.Equipment.Controls.Add(Me.PictureBox19)
        Me.Equipment.Controls.Add(Me.ShoesLbl)
        Me.Equipment.Controls.Add(Me.ShoesItem)
        Me.Equipment.Controls.Add(Me.PictureBox20)
        Me.Equipment.Controls.Add(Me.PictureBox21)
        Me.Equipment.Controls.Add(Me.Label15)
        Me.Equipment.Controls.Add(Me.Label16)
        Me.Equipment.Controls.Add(Me.Label17)
        Me.Equipment.Controls.Add(Me.Label18)
        Me.Equipment.Controls.Add(Me.SetBox)
        Me.Equipment.Controls.Add(Me.btnDropItems)
        Me.Equipment.Controls.Add(Me.btnCloneEquipment)
        Me.Equipment.Controls.Add(Me.txtweaponSpeed)
        Me.Equipment.Controls.Add(Me.txtweapondamage)
        Me.Equipment.Controls.Add(Me.VisibleMods)
        Me.Equipment.Controls.Add(Me.PropertyTotal)
        Me.Equipment.Controls.Add(Me.ListViewEx2)
        Me.Equipment.Controls.Add(Me.Layers)
        Me.Equipment.Controls.Add(Me.ModList)
        Me.Equipment.ImageIndex = 1
        Me.Equipment.Location = New System.Drawing.Point(4, 23)
        Me.Equipment.Name = "Equipment"
        Me.Equipment.Padding = New System.Windows.Forms.Padding(3)
        Me.Equipment.Size = New System.Drawing.Size(992, 617)
        Me.Equipment.Text = "Equipment"
        '
        'ItemBox
        '
        Me.ItemBox.Controls.Add(Me.QuickSearchLbl)
        Me.ItemBox.Controls.Add(Me.QuickSearch)
        Me.ItemBox.Controls.Add(Me.AdvancedSearch)
        Me.ItemBox.Controls.Add(Me.ItemList)
        Me.ItemBox.Controls.Add(Me.OK)
        Me.ItemBox.Location = New System.Drawing.Point(230, 10)
        Me.ItemBox.Name = "ItemBox"
        Me.ItemBox.Size = New System.Drawing.Size(262, 250)
        Me.ItemBox.Text = "Items"
        Me.ItemBox.Visible = False
        '
        'QuickSearchLbl
        '
        Me.QuickSearchLbl.AutoSize = True
        Me.QuickSearchLbl.Location = New System.Drawing.Point(6, 21)
        Me.QuickSearchLbl.Name = "QuickSearchLbl"
        Me.QuickSearchLbl.Text = "Search:"
        '
        'QuickSearch
        '
        Me.QuickSearch.Location = New System.Drawing.Point(70, 18)
        Me.QuickSearch.Name = "QuickSearch"
        Me.QuickSearch.Size = New System.Drawing.Size(150, 20)
        '
        'AdvancedSearch
        '
        Me.AdvancedSearch.Location = New System.Drawing.Point(226, 17)
        Me.AdvancedSearch.Name = "AdvancedSearch"
        Me.AdvancedSearch.Size = New System.Drawing.Size(30, 22)
        Me.AdvancedSearch.Text = "..."
        '
        'ItemList
        '
        Me.ItemList.FormattingEnabled = True
        Me.ItemList.Location = New System.Drawing.Point(6, 44)
        Me.ItemList.Name = "ItemList"
        Me.ItemList.Size = New System.Drawing.Size(250, 160)
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(6, 214)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(80, 25)
        Me.OK.Text = "OK"
        '
        'PropsPanel
        '
        Me.PropsPanel.Controls.Add(Me.ProprsPic)
        Me.PropsPanel.Controls.Add(Me.ItemName)
        Me.PropsPanel.Controls.Add(Me.PropertyList)
        Me.PropsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PropsPanel.Location = New System.Drawing.Point(230, 10)
        Me.PropsPanel.Name = "PropsPanel"
        Me.PropsPanel.Size = New System.Drawing.Size(262, 380)
        Me.PropsPanel.Visible = False
        '
        'ProprsPic
        '
        Me.ProprsPic.Location = New System.Drawing.Point(0, 0)
        Me.ProprsPic.Name = "ProprsPic"
        Me.ProprsPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        '
        'ItemName
        '
        Me.ItemName.AutoSize = True
        Me.ItemName.Location = New System.Drawing.Point(0, 10)
        Me.ItemName.Name = "ItemName"
        Me.ItemName.Text = "Item name"
        '
        'PropertyList
        '
        Me.PropertyList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.PropertyList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.PropertyList.Location = New System.Drawing.Point(0, 35)
        Me.PropertyList.Name = "PropertyList"
        Me.PropertyList.Size = New System.Drawing.Size(260, 300)
        Me.PropertyList.UseCompatibleStateImageBehavior = False
        Me.PropertyList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Property"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Value"
        Me.ColumnHeader6.Width = 80
        '
        'SetPropsPanel
        '
        Me.SetPropsPanel.Controls.Add(Me.SetName)
        Me.SetPropsPanel.Controls.Add(Me.SetPropertyList)
        Me.SetPropsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetPropsPanel.Location = New System.Drawing.Point(440, 412)
        Me.SetPropsPanel.Name = "SetPropsPanel"
        Me.SetPropsPanel.Size = New System.Drawing.Size(262, 200)
        Me.SetPropsPanel.Visible = False
        '
        'SetName
        '
        Me.SetName.AutoSize = True
        Me.SetName.Location = New System.Drawing.Point(5, 5)
        Me.SetName.Name = "SetName"
        Me.SetName.Text = "Set name"
        '
        'SetPropertyList
        '
        Me.SetPropertyList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17})
        Me.SetPropertyList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.SetPropertyList.Location = New System.Drawing.Point(0, 25)
        Me.SetPropertyList.Name = "SetPropertyList"
        Me.SetPropertyList.Size = New System.Drawing.Size(260, 170)
        Me.SetPropertyList.UseCompatibleStateImageBehavior = False
        Me.SetPropertyList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Property"
        Me.ColumnHeader16.Width = 150
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Value"
        Me.ColumnHeader17.Width = 80
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        '
        'HeadLbl
        '
        Me.HeadLbl.AutoSize = True
        Me.HeadLbl.Location = New System.Drawing.Point(36, 17)
        Me.HeadLbl.Name = "HeadLbl"
        Me.HeadLbl.Text = "Head"
        '
        'HeadItem
        '
        Me.HeadItem.Location = New System.Drawing.Point(88, 12)
        Me.HeadItem.Name = "HeadItem"
        Me.HeadItem.Size = New System.Drawing.Size(140, 25)
        Me.HeadItem.Text = "<NONE>"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(8, 44)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        '
        'EarsLbl
        '
        Me.EarsLbl.AutoSize = True
        Me.EarsLbl.Location = New System.Drawing.Point(36, 49)
        Me.EarsLbl.Name = "EarsLbl"
        Me.EarsLbl.Text = "Ears"
        '
        'EarsItem
        '
        Me.EarsItem.Location = New System.Drawing.Point(88, 44)
        Me.EarsItem.Name = "EarsItem"
        Me.EarsItem.Size = New System.Drawing.Size(140, 25)
        Me.EarsItem.Text = "<NONE>"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(8, 76)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        '
        'NeckLbl
        '
        Me.NeckLbl.AutoSize = True
        Me.NeckLbl.Location = New System.Drawing.Point(36, 81)
        Me.NeckLbl.Name = "NeckLbl"
        Me.NeckLbl.Text = "Neck"
        '
        'NeckItem
        '
        Me.NeckItem.Location = New System.Drawing.Point(88, 76)
        Me.NeckItem.Name = "NeckItem"
        Me.NeckItem.Size = New System.Drawing.Size(140, 25)
        Me.NeckItem.Text = "<NONE>"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(8, 108)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        '
        'TalismanLbl
        '
        Me.TalismanLbl.AutoSize = True
        Me.TalismanLbl.Location = New System.Drawing.Point(36, 113)
        Me.TalismanLbl.Name = "TalismanLbl"
        Me.TalismanLbl.Text = "Talisman"
        '
        'TalismanItem
        '
        Me.TalismanItem.Location = New System.Drawing.Point(88, 108)
        Me.TalismanItem.Name = "TalismanItem"
        Me.TalismanItem.Size = New System.Drawing.Size(140, 25)
        Me.TalismanItem.Text = "<NONE>"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(8, 140)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        '
        'ShirtLbl
        '
        Me.ShirtLbl.AutoSize = True
        Me.ShirtLbl.Location = New System.Drawing.Point(36, 145)
        Me.ShirtLbl.Name = "ShirtLbl"
        Me.ShirtLbl.Text = "Shirt"
        '
        'ShirtItem
        '
        Me.ShirtItem.Location = New System.Drawing.Point(88, 140)
        Me.ShirtItem.Name = "ShirtItem"
        Me.ShirtItem.Size = New System.Drawing.Size(140, 25)
        Me.ShirtItem.Text = "<NONE>"
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(8, 172)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        '
        'SashLbl
        '
        Me.SashLbl.AutoSize = True
        Me.SashLbl.Location = New System.Drawing.Point(36, 177)
        Me.SashLbl.Name = "SashLbl"
        Me.SashLbl.Text = "Sash"
        '
        'SashItem
        '
        Me.SashItem.Location = New System.Drawing.Point(88, 172)
        Me.SashItem.Name = "SashItem"
        Me.SashItem.Size = New System.Drawing.Size(140, 25)
        Me.SashItem.Text = "<NONE>"
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(8, 204)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(24, 24)
        '
        'ArmorLbl
        '
        Me.ArmorLbl.AutoSize = True
        Me.ArmorLbl.Location = New System.Drawing.Point(36, 209)
        Me.ArmorLbl.Name = "ArmorLbl"
        Me.ArmorLbl.Text = "Armor"
        '
        'ArmorItem
        '
        Me.ArmorItem.Location = New System.Drawing.Point(88, 204)
        Me.ArmorItem.Name = "ArmorItem"
        Me.ArmorItem.Size = New System.Drawing.Size(140, 25)
        Me.ArmorItem.Text = "<NONE>"
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(8, 236)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        '
        'RobeLbl
        '
        Me.RobeLbl.AutoSize = True
        Me.RobeLbl.Location = New System.Drawing.Point(36, 241)
        Me.RobeLbl.Name = "RobeLbl"
        Me.RobeLbl.Text = "Robe"
        '
        'RobeItem
        '
        Me.RobeItem.Location = New System.Drawing.Point(88, 236)
        Me.RobeItem.Name = "RobeItem"
        Me.RobeItem.Size = New System.Drawing.Size(140, 25)
        Me.RobeItem.Text = "<NONE>"
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(8, 268)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(24, 24)
        '
        'CloakLbl
        '
        Me.CloakLbl.AutoSize = True
        Me.CloakLbl.Location = New System.Drawing.Point(36, 273)
        Me.CloakLbl.Name = "CloakLbl"
        Me.CloakLbl.Text = "Cloak"
        '
        'CloakItem
        '
        Me.CloakItem.Location = New System.Drawing.Point(88, 268)
        Me.CloakItem.Name = "CloakItem"
        Me.CloakItem.Size = New System.Drawing.Size(140, 25)
        Me.CloakItem.Text = "<NONE>"
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(8, 300)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(24, 24)
        '
        'BeltLbl
        '
        Me.BeltLbl.AutoSize = True
        Me.BeltLbl.Location = New System.Drawing.Point(36, 305)
        Me.BeltLbl.Name = "BeltLbl"
        Me.BeltLbl.Text = "Belt"
        '
        'BeltItem
        '
        Me.BeltItem.Location = New System.Drawing.Point(88, 300)
        Me.BeltItem.Name = "BeltItem"
        Me.BeltItem.Size = New System.Drawing.Size(140, 25)
        Me.BeltItem.Text = "<NONE>"
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(230, 12)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
        '
        'ArmsLbl
        '
        Me.ArmsLbl.AutoSize = True
        Me.ArmsLbl.Location = New System.Drawing.Point(258, 17)
        Me.ArmsLbl.Name = "ArmsLbl"
        Me.ArmsLbl.Text = "Arms"
        '
        'ArmsItem
        '
        Me.ArmsItem.Location = New System.Drawing.Point(310, 12)
        Me.ArmsItem.Name = "ArmsItem"
        Me.ArmsItem.Size = New System.Drawing.Size(140, 25)
        Me.ArmsItem.Text = "<NONE>"
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(230, 44)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(24, 24)
        '
        'GlovesLbl
        '
        Me.GlovesLbl.AutoSize = True
        Me.GlovesLbl.Location = New System.Drawing.Point(258, 49)
        Me.GlovesLbl.Name = "GlovesLbl"
        Me.GlovesLbl.Text = "Gloves"
        '
        'GlovesItem
        '
        Me.GlovesItem.Location = New System.Drawing.Point(310, 44)
        Me.GlovesItem.Name = "GlovesItem"
        Me.GlovesItem.Size = New System.Drawing.Size(140, 25)
        Me.GlovesItem.Text = "<NONE>"
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(230, 76)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(24, 24)
        '
        'RingLbl
        '
        Me.RingLbl.AutoSize = True
        Me.RingLbl.Location = New System.Drawing.Point(258, 81)
        Me.RingLbl.Name = "RingLbl"
        Me.RingLbl.Text = "Ring"
        '
        'RingItem
        '
        Me.RingItem.Location = New System.Drawing.Point(310, 76)
        Me.RingItem.Name = "RingItem"
        Me.RingItem.Size = New System.Drawing.Size(140, 25)
        Me.RingItem.Text = "<NONE>"
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(230, 108)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(24, 24)
        '
        'BraceletLbl
        '
        Me.BraceletLbl.AutoSize = True
        Me.BraceletLbl.Location = New System.Drawing.Point(258, 113)
        Me.BraceletLbl.Name = "BraceletLbl"
        Me.BraceletLbl.Text = "Bracelet"
        '
        'BraceletItem
        '
        Me.BraceletItem.Location = New System.Drawing.Point(310, 108)
        Me.BraceletItem.Name = "BraceletItem"
        Me.BraceletItem.Size = New System.Drawing.Size(140, 25)
        Me.BraceletItem.Text = "<NONE>"
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(230, 140)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(24, 24)
        '
        'WeaponLbl
        '
        Me.WeaponLbl.AutoSize = True
        Me.WeaponLbl.Location = New System.Drawing.Point(258, 145)
        Me.WeaponLbl.Name = "WeaponLbl"
        Me.WeaponLbl.Text = "Weapon"
        '
        'WeaponItem
        '
        Me.WeaponItem.Location = New System.Drawing.Point(310, 140)
        Me.WeaponItem.Name = "WeaponItem"
        Me.WeaponItem.Size = New System.Drawing.Size(140, 25)
        Me.WeaponItem.Text = "<NONE>"
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(230, 172)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(24, 24)
        '
        'ShieldLbl
        '
        Me.ShieldLbl.AutoSize = True
        Me.ShieldLbl.Location = New System.Drawing.Point(258, 177)
        Me.ShieldLbl.Name = "ShieldLbl"
        Me.ShieldLbl.Text = "Shield"
        '
        'ShieldItem
        '
        Me.ShieldItem.Location = New System.Drawing.Point(310, 172)
        Me.ShieldItem.Name = "ShieldItem"
        Me.ShieldItem.Size = New System.Drawing.Size(140, 25)
        Me.ShieldItem.Text = "<NONE>"
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(230, 204)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(24, 24)
        '
        'PantsLbl
        '
        Me.PantsLbl.AutoSize = True
        Me.PantsLbl.Location = New System.Drawing.Point(258, 209)
        Me.PantsLbl.Name = "PantsLbl"
        Me.PantsLbl.Text = "Pants"
        '
        'PantsItem
        '
        Me.PantsItem.Location = New System.Drawing.Point(310, 204)
        Me.PantsItem.Name = "PantsItem"
        Me.PantsItem.Size = New System.Drawing.Size(140, 25)
        Me.PantsItem.Text = "<NONE>"
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(230, 236)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(24, 24)
        '
        'SkirtLbl
        '
        Me.SkirtLbl.AutoSize = True
        Me.SkirtLbl.Location = New System.Drawing.Point(258, 241)
        Me.SkirtLbl.Name = "SkirtLbl"
        Me.SkirtLbl.Text = "Skirt"
        '
        'SkirtItem
        '
        Me.SkirtItem.Location = New System.Drawing.Point(310, 236)
        Me.SkirtItem.Name = "SkirtItem"
        Me.SkirtItem.Size = New System.Drawing.Size(140, 25)
        Me.SkirtItem.Text = "<NONE>"
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(230, 268)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(24, 24)
        '
        'ShoesLbl
        '
        Me.ShoesLbl.AutoSize = True
        Me.ShoesLbl.Location = New System.Drawing.Point(258, 273)
        Me.ShoesLbl.Name = "ShoesLbl"
        Me.ShoesLbl.Text = "Shoes"
        '
        'ShoesItem
        '
        Me.ShoesItem.Location = New System.Drawing.Point(310, 268)
        Me.ShoesItem.Name = "ShoesItem"
        Me.ShoesItem.Size = New System.Drawing.Size(140, 25)
        Me.ShoesItem.Text = "<NONE>"
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(454, 12)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(454, 44)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(24, 24)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(454, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Label15"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(454, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Label16"
        Me.Label16.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(454, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Label17"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(454, 140)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Label18"
        Me.Label18.Visible = False
        '
        'SetBox
        '
        Me.SetBox.Controls.Add(Me.Sets)
        Me.SetBox.Controls.Add(Me.SelectOne)
        Me.SetBox.Controls.Add(Me.AlreadyApplied)
        Me.SetBox.Location = New System.Drawing.Point(8, 340)
        Me.SetBox.Name = "SetBox"
        Me.SetBox.Size = New System.Drawing.Size(420, 230)
        Me.SetBox.Text = "Sets"
        '
        'Sets
        '
        Me.Sets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15})
        Me.Sets.Location = New System.Drawing.Point(8, 20)
        Me.Sets.Name = "Sets"
        Me.Sets.Size = New System.Drawing.Size(260, 200)
        Me.Sets.UseCompatibleStateImageBehavior = False
        Me.Sets.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Set"
        Me.ColumnHeader15.Width = 240
        '
        'SelectOne
        '
        Me.SelectOne.AutoSize = True
        Me.SelectOne.Location = New System.Drawing.Point(276, 24)
        Me.SelectOne.Name = "SelectOne"
        Me.SelectOne.Text = "Select a set"
        '
        'AlreadyApplied
        '
        Me.AlreadyApplied.AutoSize = True
        Me.AlreadyApplied.Location = New System.Drawing.Point(276, 44)
        Me.AlreadyApplied.Name = "AlreadyApplied"
        Me.AlreadyApplied.Text = "Already applied"
        Me.AlreadyApplied.Visible = False
        '
        'btnDropItems
        '
        Me.btnDropItems.Location = New System.Drawing.Point(440, 350)
        Me.btnDropItems.Name = "btnDropItems"
        Me.btnDropItems.Size = New System.Drawing.Size(150, 25)
        Me.btnDropItems.Text = "Drop all items"
        '
        'btnCloneEquipment
        '
        Me.btnCloneEquipment.Location = New System.Drawing.Point(440, 382)
        Me.btnCloneEquipment.Name = "btnCloneEquipment"
        Me.btnCloneEquipment.Size = New System.Drawing.Size(150, 25)
        Me.btnCloneEquipment.Text = "Clone equipment"
        '
        'txtweaponSpeed
        '
        Me.txtweaponSpeed.Location = New System.Drawing.Point(440, 420)
        Me.txtweaponSpeed.Name = "txtweaponSpeed"
        Me.txtweaponSpeed.Size = New System.Drawing.Size(60, 20)
        Me.txtweaponSpeed.Text = "1.25"
        Me.txtweaponSpeed.Visible = False
        '
        'txtweapondamage
        '
        Me.txtweapondamage.Location = New System.Drawing.Point(510, 420)
        Me.txtweapondamage.Name = "txtweapondamage"
        Me.txtweapondamage.Size = New System.Drawing.Size(60, 20)
        Me.txtweapondamage.Text = "1-4"
        Me.txtweapondamage.Visible = False
        '
        'VisibleMods
        '
        Me.VisibleMods.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Prop1, Me.Tot1, Me.Cp1})
        Me.VisibleMods.FullRowSelect = True
        Me.VisibleMods.Location = New System.Drawing.Point(600, 10)
        Me.VisibleMods.Name = "VisibleMods"
        Me.VisibleMods.Size = New System.Drawing.Size(380, 560)
        Me.VisibleMods.UseCompatibleStateImageBehavior = False
        Me.VisibleMods.View = System.Windows.Forms.View.Details
        '
        'Prop1
        '
        Me.Prop1.Text = "Property"
        Me.Prop1.Width = 220
        '
        'Tot1
        '
        Me.Tot1.Text = "Total"
        Me.Tot1.Width = 70
        '
        'Cp1
        '
        Me.Cp1.Text = "Cap"
        Me.Cp1.Width = 60
        '
        'PropertyTotal
        '
        Me.PropertyTotal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Prop2, Me.Tot2, Me.Cp2})
        Me.PropertyTotal.Location = New System.Drawing.Point(600, 10)
        Me.PropertyTotal.Name = "PropertyTotal"
        Me.PropertyTotal.Size = New System.Drawing.Size(380, 560)
        Me.PropertyTotal.UseCompatibleStateImageBehavior = False
        Me.PropertyTotal.View = System.Windows.Forms.View.Details
        Me.PropertyTotal.Visible = False
        '
        'Prop2
        '
        Me.Prop2.Text = "Property"
        Me.Prop2.Width = 220
        '
        'Tot2
        '
        Me.Tot2.Text = "Total"
        Me.Tot2.Width = 70
        '
        'Cp2
        '
        Me.Cp2.Text = "Cap"
        Me.Cp2.Width = 60
        '
        'ListViewEx2
        '
        Me.ListViewEx2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewEx2.Location = New System.Drawing.Point(600, 10)
        Me.ListViewEx2.Name = "ListViewEx2"
        Me.ListViewEx2.Size = New System.Drawing.Size(380, 200)
        Me.ListViewEx2.UseCompatibleStateImageBehavior = False
        Me.ListViewEx2.View = System.Windows.Forms.View.Details
        Me.ListViewEx2.Visible = False
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Property"
        Me.ColumnHeader3.Width = 220
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Value"
        Me.ColumnHeader4.Width = 70
        '
        'Layers
        '
        Me.Layers.FormattingEnabled = True
        Me.Layers.Items.AddRange(New Object() {"Head", "Ears", "Neck", "Talisman", "Shirt", "Sash", "Armor", "Robe", "Cloak", "Belt", "Arms", "Gloves", "Ring", "Bracelet", "Weapon", "Shield", "Pants", "Skirt", "Shoes"})
        Me.Layers.Location = New System.Drawing.Point(440, 450)
        Me.Layers.Name = "Layers"
        Me.Layers.Size = New System.Drawing.Size(150, 21)
        Me.Layers.Visible = False
        '
        'ModList
        '
        Me.ModList.FormattingEnabled = True
        Me.ModList.Location = New System.Drawing.Point(440, 480)
        Me.ModList.Name = "ModList"
        Me.ModList.Size = New System.Drawing.Size(150, 21)
        Me.ModList.Visible = False
        '
        'MyStable
        '
        Me.MyStable.Controls.Add(Me.StableSlots)
        Me.MyStable.Controls.Add(Me.Slots)
        Me.MyStable.Controls.Add(Me.PetBox)
        Me.MyStable.ImageIndex = 2
        Me.MyStable.Location = New System.Drawing.Point(4, 23)
        Me.MyStable.Name = "MyStable"
        Me.MyStable.Padding = New System.Windows.Forms.Padding(3)
        Me.MyStable.Size = New System.Drawing.Size(992, 617)
        Me.MyStable.Text = "My Stable"
        '
        'StableSlots
        '
        Me.StableSlots.AutoSize = True
        Me.StableSlots.Location = New System.Drawing.Point(8, 10)
        Me.StableSlots.Name = "StableSlots"
        Me.StableSlots.Text = "Stable slots: 0"
        '
        'Slots
        '
        Me.Slots.Controls.Add(Me.Slot1)
        Me.Slots.Controls.Add(Me.Slot2)
        Me.Slots.Controls.Add(Me.Slot3)
        Me.Slots.Controls.Add(Me.Slot4)
        Me.Slots.Controls.Add(Me.Slot5)
        Me.Slots.Controls.Add(Me.Slot6)
        Me.Slots.Controls.Add(Me.Slot7)
        Me.Slots.Controls.Add(Me.Slot8)
        Me.Slots.Controls.Add(Me.Slot9)
        Me.Slots.Controls.Add(Me.Slot10)
        Me.Slots.Controls.Add(Me.Slot11)
        Me.Slots.Controls.Add(Me.Slot12)
        Me.Slots.Controls.Add(Me.Slot13)
        Me.Slots.Controls.Add(Me.Slot14)
        Me.Slots.Controls.Add(Me.Slot15)
        Me.Slots.Controls.Add(Me.Slot16)
        Me.Slots.Location = New System.Drawing.Point(8, 30)
        Me.Slots.Name = "Slots"
        Me.Slots.Size = New System.Drawing.Size(300, 280)
        Me.Slots.Text = "Slots"
        '
        'Slot1
        '
        Me.Slot1.Location = New System.Drawing.Point(8, 20)
        Me.Slot1.Name = "Slot1"
        Me.Slot1.Size = New System.Drawing.Size(140, 25)
        Me.Slot1.Text = "<Slot1>"
        '
        'Slot2
        '
        Me.Slot2.Location = New System.Drawing.Point(8, 51)
        Me.Slot2.Name = "Slot2"
        Me.Slot2.Size = New System.Drawing.Size(140, 25)
        Me.Slot2.Text = "<Slot2>"
        '
        'Slot3
        '
        Me.Slot3.Location = New System.Drawing.Point(8, 82)
        Me.Slot3.Name = "Slot3"
        Me.Slot3.Size = New System.Drawing.Size(140, 25)
        Me.Slot3.Text = "<Slot3>"
        '
        'Slot4
        '
        Me.Slot4.Location = New System.Drawing.Point(8, 113)
        Me.Slot4.Name = "Slot4"
        Me.Slot4.Size = New System.Drawing.Size(140, 25)
        Me.Slot4.Text = "<Slot4>"
        '
        'Slot5
        '
        Me.Slot5.Location = New System.Drawing.Point(8, 144)
        Me.Slot5.Name = "Slot5"
        Me.Slot5.Size = New System.Drawing.Size(140, 25)
        Me.Slot5.Text = "<Slot5>"
        '
        'Slot6
        '
        Me.Slot6.Location = New System.Drawing.Point(8, 175)
        Me.Slot6.Name = "Slot6"
        Me.Slot6.Size = New System.Drawing.Size(140, 25)
        Me.Slot6.Text = "<Slot6>"
        '
        'Slot7
        '
        Me.Slot7.Location = New System.Drawing.Point(8, 206)
        Me.Slot7.Name = "Slot7"
        Me.Slot7.Size = New System.Drawing.Size(140, 25)
        Me.Slot7.Text = "<Slot7>"
        '
        'Slot8
        '
        Me.Slot8.Location = New System.Drawing.Point(8, 237)
        Me.Slot8.Name = "Slot8"
        Me.Slot8.Size = New System.Drawing.Size(140, 25)
        Me.Slot8.Text = "<Slot8>"
        '
        'Slot9
        '
        Me.Slot9.Location = New System.Drawing.Point(153, 20)
        Me.Slot9.Name = "Slot9"
        Me.Slot9.Size = New System.Drawing.Size(140, 25)
        Me.Slot9.Text = "<Slot9>"
        '
        'Slot10
        '
        Me.Slot10.Location = New System.Drawing.Point(153, 51)
        Me.Slot10.Name = "Slot10"
        Me.Slot10.Size = New System.Drawing.Size(140, 25)
        Me.Slot10.Text = "<Slot10>"
        '
        'Slot11
        '
        Me.Slot11.Location = New System.Drawing.Point(153, 82)
        Me.Slot11.Name = "Slot11"
        Me.Slot11.Size = New System.Drawing.Size(140, 25)
        Me.Slot11.Text = "<Slot11>"
        '
        'Slot12
        '
        Me.Slot12.Location = New System.Drawing.Point(153, 113)
        Me.Slot12.Name = "Slot12"
        Me.Slot12.Size = New System.Drawing.Size(140, 25)
        Me.Slot12.Text = "<Slot12>"
        '
        'Slot13
        '
        Me.Slot13.Location = New System.Drawing.Point(153, 144)
        Me.Slot13.Name = "Slot13"
        Me.Slot13.Size = New System.Drawing.Size(140, 25)
        Me.Slot13.Text = "<Slot13>"
        '
        'Slot14
        '
        Me.Slot14.Location = New System.Drawing.Point(153, 175)
        Me.Slot14.Name = "Slot14"
        Me.Slot14.Size = New System.Drawing.Size(140, 25)
        Me.Slot14.Text = "<Slot14>"
        '
        'Slot15
        '
        Me.Slot15.Location = New System.Drawing.Point(153, 206)
        Me.Slot15.Name = "Slot15"
        Me.Slot15.Size = New System.Drawing.Size(140, 25)
        Me.Slot15.Text = "<Slot15>"
        '
        'Slot16
        '
        Me.Slot16.Location = New System.Drawing.Point(153, 237)
        Me.Slot16.Name = "Slot16"
        Me.Slot16.Size = New System.Drawing.Size(140, 25)
        Me.Slot16.Text = "<Slot16>"
        '
        'PetBox
        '
        Me.PetBox.Controls.Add(Me.PetTypelbl)
        Me.PetBox.Controls.Add(Me.PetType)
        Me.PetBox.Controls.Add(Me.yourpetnamelbl)
        Me.PetBox.Controls.Add(Me.PetName)
        Me.PetBox.Controls.Add(Me.tb)
        Me.PetBox.Controls.Add(Me.Mypet)
        Me.PetBox.Controls.Add(Me.halfStat)
        Me.PetBox.Controls.Add(Me.FreeControl)
        Me.PetBox.Controls.Add(Me.chkbreath)
        Me.PetBox.Controls.Add(Me.lbltamechance)
        Me.PetBox.Controls.Add(Me.lbltame)
        Me.PetBox.Controls.Add(Me.lblControlChance)
        Me.PetBox.Controls.Add(Me.lblControl)
        Me.PetBox.Controls.Add(Me.taming)
        Me.PetBox.Controls.Add(Me.petdamg)
        Me.PetBox.Controls.Add(Me.OKpet)
        Me.PetBox.Controls.Add(Me.PetRemove)
        Me.PetBox.Controls.Add(Me.CancelPet)
        Me.PetBox.Location = New System.Drawing.Point(320, 8)
        Me.PetBox.Name = "PetBox"
        Me.PetBox.Size = New System.Drawing.Size(660, 570)
        Me.PetBox.Text = "Pet"
        Me.PetBox.Visible = False
        '
        'PetTypelbl
        '
        Me.PetTypelbl.AutoSize = True
        Me.PetTypelbl.Location = New System.Drawing.Point(10, 24)
        Me.PetTypelbl.Name = "PetTypelbl"
        Me.PetTypelbl.Text = "Pet type:"
        '
        'PetType
        '
        Me.PetType.FormattingEnabled = True
        Me.PetType.Location = New System.Drawing.Point(120, 21)
        Me.PetType.Name = "PetType"
        Me.PetType.Size = New System.Drawing.Size(220, 21)
        '
        'yourpetnamelbl
        '
        Me.yourpetnamelbl.AutoSize = True
        Me.yourpetnamelbl.Location = New System.Drawing.Point(10, 52)
        Me.yourpetnamelbl.Name = "yourpetnamelbl"
        Me.yourpetnamelbl.Text = "Pet name:"
        '
        'PetName
        '
        Me.PetName.Location = New System.Drawing.Point(120, 49)
        Me.PetName.Name = "PetName"
        Me.PetName.Size = New System.Drawing.Size(220, 20)
        '
        'tb
        '
        Me.tb.Location = New System.Drawing.Point(10, 80)
        Me.tb.Name = "tb"
        Me.tb.Size = New System.Drawing.Size(60, 20)
        Me.tb.Visible = False
        '
        'Mypet
        '
        Me.Mypet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Attribute, Me.MinValue, Me.YourValue, Me.MaxValue})
        Me.Mypet.FullRowSelect = True
        Me.Mypet.Location = New System.Drawing.Point(10, 78)
        Me.Mypet.Name = "Mypet"
        Me.Mypet.Size = New System.Drawing.Size(470, 440)
        Me.Mypet.UseCompatibleStateImageBehavior = False
        Me.Mypet.View = System.Windows.Forms.View.Details
        '
        'Attribute
        '
        Me.Attribute.Text = "Attribute"
        Me.Attribute.Width = 180
        '
        'MinValue
        '
        Me.MinValue.Text = "Min"
        Me.MinValue.Width = 80
        '
        'YourValue
        '
        Me.YourValue.Text = "Your value"
        Me.YourValue.Width = 90
        '
        'MaxValue
        '
        Me.MaxValue.Text = "Max"
        Me.MaxValue.Width = 80
        '
        'halfStat
        '
        Me.halfStat.AutoSize = True
        Me.halfStat.Location = New System.Drawing.Point(490, 80)
        Me.halfStat.Name = "halfStat"
        Me.halfStat.Size = New System.Drawing.Size(79, 17)
        Me.halfStat.Text = "Half stat"
        '
        'FreeControl
        '
        Me.FreeControl.AutoSize = True
        Me.FreeControl.Location = New System.Drawing.Point(490, 103)
        Me.FreeControl.Name = "FreeControl"
        Me.FreeControl.Size = New System.Drawing.Size(97, 17)
        Me.FreeControl.Text = "Free control"
        '
        'chkbreath
        '
        Me.chkbreath.AutoSize = True
        Me.chkbreath.Location = New System.Drawing.Point(490, 126)
        Me.chkbreath.Name = "chkbreath"
        Me.chkbreath.Size = New System.Drawing.Size(61, 17)
        Me.chkbreath.Text = "Breath"
        '
        'lbltamechance
        '
        Me.lbltamechance.AutoSize = True
        Me.lbltamechance.Location = New System.Drawing.Point(490, 156)
        Me.lbltamechance.Name = "lbltamechance"
        Me.lbltamechance.Text = "Taming success:"
        '
        'lbltame
        '
        Me.lbltame.AutoSize = True
        Me.lbltame.Location = New System.Drawing.Point(600, 156)
        Me.lbltame.Name = "lbltame"
        Me.lbltame.Text = "0%"
        '
        'lblControlChance
        '
        Me.lblControlChance.AutoSize = True
        Me.lblControlChance.Location = New System.Drawing.Point(490, 178)
        Me.lblControlChance.Name = "lblControlChance"
        Me.lblControlChance.Text = "Control chance:"
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Location = New System.Drawing.Point(600, 178)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Text = "0%"
        '
        'taming
        '
        Me.taming.Location = New System.Drawing.Point(490, 202)
        Me.taming.Name = "taming"
        Me.taming.Size = New System.Drawing.Size(80, 20)
        '
        'petdamg
        '
        Me.petdamg.Location = New System.Drawing.Point(580, 202)
        Me.petdamg.Name = "petdamg"
        Me.petdamg.Size = New System.Drawing.Size(70, 20)
        '
        'OKpet
        '
        Me.OKpet.Location = New System.Drawing.Point(10, 530)
        Me.OKpet.Name = "OKpet"
        Me.OKpet.Size = New System.Drawing.Size(100, 25)
        Me.OKpet.Text = "OK"
        '
        'PetRemove
        '
        Me.PetRemove.Location = New System.Drawing.Point(120, 530)
        Me.PetRemove.Name = "PetRemove"
        Me.PetRemove.Size = New System.Drawing.Size(100, 25)
        Me.PetRemove.Text = "Remove"
        '
        'CancelPet
        '
        Me.CancelPet.Location = New System.Drawing.Point(230, 530)
        Me.CancelPet.Name = "CancelPet"
        Me.CancelPet.Size = New System.Drawing.Size(100, 25)
        Me.CancelPet.Text = "Cancel"
        '
        'AdvancedInfo
        '
        Me.AdvancedInfo.Controls.Add(Me.grpCombat)
        Me.AdvancedInfo.Controls.Add(Me.grpFireHorn)
        Me.AdvancedInfo.Controls.Add(Me.lblNote)
        Me.AdvancedInfo.Controls.Add(Me.grpMagic)
        Me.AdvancedInfo.Controls.Add(Me.grpHealing)
        Me.AdvancedInfo.Controls.Add(Me.grpVeterinary)
        Me.AdvancedInfo.Controls.Add(Me.PictureBox27)
        Me.AdvancedInfo.Controls.Add(Me.CreatureList)
        Me.AdvancedInfo.Controls.Add(Me.FileList)
        Me.AdvancedInfo.ImageIndex = 3
        Me.AdvancedInfo.Location = New System.Drawing.Point(4, 23)
        Me.AdvancedInfo.Name = "AdvancedInfo"
        Me.AdvancedInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.AdvancedInfo.Size = New System.Drawing.Size(992, 617)
        Me.AdvancedInfo.Text = "Advanced Info"
        '
        'grpCombat
        '
        Me.grpCombat.Controls.Add(Me.PictureBox22)
        Me.grpCombat.Controls.Add(Me.lblSwingDelay)
        Me.grpCombat.Controls.Add(Me.SwingDelay)
        Me.grpCombat.Controls.Add(Me.lblTotalDI)
        Me.grpCombat.Controls.Add(Me.TotalDI)
        Me.grpCombat.Controls.Add(Me.lblcappedDI)
        Me.grpCombat.Controls.Add(Me.CappedDI)
        Me.grpCombat.Controls.Add(Me.lblchancetoblock)
        Me.grpCombat.Controls.Add(Me.blockChance)
        Me.grpCombat.Controls.Add(Me.lbldamage)
        Me.grpCombat.Controls.Add(Me.damage)
        Me.grpCombat.Controls.Add(Me.PictureBox28)
        Me.grpCombat.Controls.Add(Me.lblStaminaTestbar)
        Me.grpCombat.Controls.Add(Me.StaminaTestbar)
        Me.grpCombat.Controls.Add(Me.lblActualTestStam)
        Me.grpCombat.Controls.Add(Me.GroupBox1)
        Me.grpCombat.Location = New System.Drawing.Point(8, 8)
        Me.grpCombat.Name = "grpCombat"
        Me.grpCombat.Size = New System.Drawing.Size(320, 400)
        Me.grpCombat.Text = "Combat"
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(290, 12)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(24, 24)
        '
        'lblSwingDelay
        '
        Me.lblSwingDelay.AutoSize = True
        Me.lblSwingDelay.Location = New System.Drawing.Point(10, 24)
        Me.lblSwingDelay.Name = "lblSwingDelay"
        Me.lblSwingDelay.Text = "Swing delay:"
        '
        'SwingDelay
        '
        Me.SwingDelay.AutoSize = True
        Me.SwingDelay.Location = New System.Drawing.Point(190, 24)
        Me.SwingDelay.Name = "SwingDelay"
        Me.SwingDelay.Text = "0 s"
        '
        'lblTotalDI
        '
        Me.lblTotalDI.AutoSize = True
        Me.lblTotalDI.Location = New System.Drawing.Point(10, 44)
        Me.lblTotalDI.Name = "lblTotalDI"
        Me.lblTotalDI.Text = "Total damage increase:"
        '
        'TotalDI
        '
        Me.TotalDI.AutoSize = True
        Me.TotalDI.Location = New System.Drawing.Point(190, 44)
        Me.TotalDI.Name = "TotalDI"
        Me.TotalDI.Text = "0 %"
        '
        'lblcappedDI
        '
        Me.lblcappedDI.AutoSize = True
        Me.lblcappedDI.Location = New System.Drawing.Point(10, 64)
        Me.lblcappedDI.Name = "lblcappedDI"
        Me.lblcappedDI.Text = "Damage increase (items):"
        '
        'CappedDI
        '
        Me.CappedDI.AutoSize = True
        Me.CappedDI.Location = New System.Drawing.Point(190, 64)
        Me.CappedDI.Name = "CappedDI"
        Me.CappedDI.Text = "0 %"
        '
        'lblchancetoblock
        '
        Me.lblchancetoblock.AutoSize = True
        Me.lblchancetoblock.Location = New System.Drawing.Point(10, 84)
        Me.lblchancetoblock.Name = "lblchancetoblock"
        Me.lblchancetoblock.Text = "Chance to block:"
        '
        'blockChance
        '
        Me.blockChance.AutoSize = True
        Me.blockChance.Location = New System.Drawing.Point(190, 84)
        Me.blockChance.Name = "blockChance"
        Me.blockChance.Text = "N/A"
        '
        'lbldamage
        '
        Me.lbldamage.AutoSize = True
        Me.lbldamage.Location = New System.Drawing.Point(10, 104)
        Me.lbldamage.Name = "lbldamage"
        Me.lbldamage.Text = "Weapon damage:"
        '
        'damage
        '
        Me.damage.AutoSize = True
        Me.damage.Location = New System.Drawing.Point(190, 104)
        Me.damage.Name = "damage"
        Me.damage.Text = "0 - 0"
        '
        'PictureBox28
        '
        Me.PictureBox28.Location = New System.Drawing.Point(10, 100)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(24, 24)
        '
        'lblStaminaTestbar
        '
        Me.lblStaminaTestbar.AutoSize = True
        Me.lblStaminaTestbar.Location = New System.Drawing.Point(10, 134)
        Me.lblStaminaTestbar.Name = "lblStaminaTestbar"
        Me.lblStaminaTestbar.Text = "Test stamina:"
        '
        'StaminaTestbar
        '
        Me.StaminaTestbar.Location = New System.Drawing.Point(100, 128)
        Me.StaminaTestbar.Name = "StaminaTestbar"
        Me.StaminaTestbar.Size = New System.Drawing.Size(160, 45)
        '
        'lblActualTestStam
        '
        Me.lblActualTestStam.AutoSize = True
        Me.lblActualTestStam.Location = New System.Drawing.Point(270, 134)
        Me.lblActualTestStam.Name = "lblActualTestStam"
        Me.lblActualTestStam.Text = "0"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblEnemyCombat)
        Me.GroupBox1.Controls.Add(Me.enemySkill)
        Me.GroupBox1.Controls.Add(Me.lblenemyHCI)
        Me.GroupBox1.Controls.Add(Me.enemyHCI)
        Me.GroupBox1.Controls.Add(Me.lblenemyDCI)
        Me.GroupBox1.Controls.Add(Me.enemyDCI)
        Me.GroupBox1.Controls.Add(Me.lblchancehit)
        Me.GroupBox1.Controls.Add(Me.chancetoHit)
        Me.GroupBox1.Controls.Add(Me.lblChanceGetHit)
        Me.GroupBox1.Controls.Add(Me.chanceGetHit)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 150)
        Me.GroupBox1.Text = "Enemy"
        '
        'lblEnemyCombat
        '
        Me.lblEnemyCombat.AutoSize = True
        Me.lblEnemyCombat.Location = New System.Drawing.Point(8, 24)
        Me.lblEnemyCombat.Name = "lblEnemyCombat"
        Me.lblEnemyCombat.Text = "Enemy combat skill:"
        '
        'enemySkill
        '
        Me.enemySkill.Location = New System.Drawing.Point(200, 21)
        Me.enemySkill.Name = "enemySkill"
        Me.enemySkill.Size = New System.Drawing.Size(60, 20)
        Me.enemySkill.Text = "0"
        '
        'lblenemyHCI
        '
        Me.lblenemyHCI.AutoSize = True
        Me.lblenemyHCI.Location = New System.Drawing.Point(8, 48)
        Me.lblenemyHCI.Name = "lblenemyHCI"
        Me.lblenemyHCI.Text = "Enemy hit chance increase:"
        '
        'enemyHCI
        '
        Me.enemyHCI.Location = New System.Drawing.Point(200, 45)
        Me.enemyHCI.Name = "enemyHCI"
        Me.enemyHCI.Size = New System.Drawing.Size(60, 20)
        Me.enemyHCI.Text = "0"
        '
        'lblenemyDCI
        '
        Me.lblenemyDCI.AutoSize = True
        Me.lblenemyDCI.Location = New System.Drawing.Point(8, 72)
        Me.lblenemyDCI.Name = "lblenemyDCI"
        Me.lblenemyDCI.Text = "Enemy defense chance increase:"
        '
        'enemyDCI
        '
        Me.enemyDCI.Location = New System.Drawing.Point(200, 69)
        Me.enemyDCI.Name = "enemyDCI"
        Me.enemyDCI.Size = New System.Drawing.Size(60, 20)
        Me.enemyDCI.Text = "0"
        '
        'lblchancehit
        '
        Me.lblchancehit.AutoSize = True
        Me.lblchancehit.Location = New System.Drawing.Point(8, 100)
        Me.lblchancehit.Name = "lblchancehit"
        Me.lblchancehit.Text = "Chance to hit:"
        '
        'chancetoHit
        '
        Me.chancetoHit.AutoSize = True
        Me.chancetoHit.Location = New System.Drawing.Point(200, 100)
        Me.chancetoHit.Name = "chancetoHit"
        Me.chancetoHit.Text = "0 %"
        '
        'lblChanceGetHit
        '
        Me.lblChanceGetHit.AutoSize = True
        Me.lblChanceGetHit.Location = New System.Drawing.Point(8, 122)
        Me.lblChanceGetHit.Name = "lblChanceGetHit"
        Me.lblChanceGetHit.Text = "Chance to be hit:"
        '
        'chanceGetHit
        '
        Me.chanceGetHit.AutoSize = True
        Me.chanceGetHit.Location = New System.Drawing.Point(200, 122)
        Me.chanceGetHit.Name = "chanceGetHit"
        Me.chanceGetHit.Text = "0 %"
        '
        'grpFireHorn
        '
        Me.grpFireHorn.Controls.Add(Me.PictureBox23)
        Me.grpFireHorn.Controls.Add(Me.lblPVP)
        Me.grpFireHorn.Controls.Add(Me.fhPVP)
        Me.grpFireHorn.Controls.Add(Me.lblPVM)
        Me.grpFireHorn.Controls.Add(Me.fhPVM)
        Me.grpFireHorn.Location = New System.Drawing.Point(8, 414)
        Me.grpFireHorn.Name = "grpFireHorn"
        Me.grpFireHorn.Size = New System.Drawing.Size(320, 70)
        Me.grpFireHorn.Text = "Fire horn"
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(290, 12)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(24, 24)
        '
        'lblPVP
        '
        Me.lblPVP.AutoSize = True
        Me.lblPVP.Location = New System.Drawing.Point(10, 22)
        Me.lblPVP.Name = "lblPVP"
        Me.lblPVP.Text = "PvP:"
        '
        'fhPVP
        '
        Me.fhPVP.AutoSize = True
        Me.fhPVP.Location = New System.Drawing.Point(190, 22)
        Me.fhPVP.Name = "fhPVP"
        Me.fhPVP.Text = "0 - 0"
        '
        'lblPVM
        '
        Me.lblPVM.AutoSize = True
        Me.lblPVM.Location = New System.Drawing.Point(10, 42)
        Me.lblPVM.Name = "lblPVM"
        Me.lblPVM.Text = "PvM:"
        '
        'fhPVM
        '
        Me.fhPVM.AutoSize = True
        Me.fhPVM.Location = New System.Drawing.Point(190, 42)
        Me.fhPVM.Name = "fhPVM"
        Me.fhPVM.Text = "0 - 0"
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Location = New System.Drawing.Point(8, 492)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Text = "Humans count every skill as at least 20."
        '
        'grpMagic
        '
        Me.grpMagic.Controls.Add(Me.PictureBox24)
        Me.grpMagic.Controls.Add(Me.MeddableMR)
        Me.grpMagic.Controls.Add(Me.MRmed)
        Me.grpMagic.Controls.Add(Me.NONMeddableMR)
        Me.grpMagic.Controls.Add(Me.MRnonmed)
        Me.grpMagic.Controls.Add(Me.lblHPR)
        Me.grpMagic.Controls.Add(Me.hprcalc)
        Me.grpMagic.Controls.Add(Me.LblSR)
        Me.grpMagic.Controls.Add(Me.srcalc)
        Me.grpMagic.Controls.Add(Me.lblspellsuccesstitle)
        Me.grpMagic.Controls.Add(Me.lblskill)
        Me.grpMagic.Controls.Add(Me.cmbskill)
        Me.grpMagic.Controls.Add(Me.lblspell)
        Me.grpMagic.Controls.Add(Me.cmbspell)
        Me.grpMagic.Controls.Add(Me.btnSpellHelp)
        Me.grpMagic.Controls.Add(Me.lblsuccess)
        Me.grpMagic.Controls.Add(Me.lblsuccesschance)
        Me.grpMagic.Controls.Add(Me.lblmana)
        Me.grpMagic.Controls.Add(Me.lblmanacost)
        Me.grpMagic.Location = New System.Drawing.Point(336, 8)
        Me.grpMagic.Name = "grpMagic"
        Me.grpMagic.Size = New System.Drawing.Size(320, 400)
        Me.grpMagic.Text = "Magic"
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(290, 12)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(24, 24)
        '
        'MeddableMR
        '
        Me.MeddableMR.AutoSize = True
        Me.MeddableMR.Location = New System.Drawing.Point(10, 24)
        Me.MeddableMR.Name = "MeddableMR"
        Me.MeddableMR.Text = "Mana regeneration (meditable):"
        '
        'MRmed
        '
        Me.MRmed.AutoSize = True
        Me.MRmed.Location = New System.Drawing.Point(200, 24)
        Me.MRmed.Name = "MRmed"
        Me.MRmed.Text = "0.00/s"
        '
        'NONMeddableMR
        '
        Me.NONMeddableMR.AutoSize = True
        Me.NONMeddableMR.Location = New System.Drawing.Point(10, 44)
        Me.NONMeddableMR.Name = "NONMeddableMR"
        Me.NONMeddableMR.Text = "Mana regeneration:"
        '
        'MRnonmed
        '
        Me.MRnonmed.AutoSize = True
        Me.MRnonmed.Location = New System.Drawing.Point(200, 44)
        Me.MRnonmed.Name = "MRnonmed"
        Me.MRnonmed.Text = "0.00/s"
        '
        'lblHPR
        '
        Me.lblHPR.AutoSize = True
        Me.lblHPR.Location = New System.Drawing.Point(10, 64)
        Me.lblHPR.Name = "lblHPR"
        Me.lblHPR.Text = "HPR:"
        '
        'hprcalc
        '
        Me.hprcalc.AutoSize = True
        Me.hprcalc.Location = New System.Drawing.Point(200, 64)
        Me.hprcalc.Name = "hprcalc"
        Me.hprcalc.Text = "0.00/s"
        '
        'LblSR
        '
        Me.LblSR.AutoSize = True
        Me.LblSR.Location = New System.Drawing.Point(10, 84)
        Me.LblSR.Name = "LblSR"
        Me.LblSR.Text = "SR:"
        '
        'srcalc
        '
        Me.srcalc.AutoSize = True
        Me.srcalc.Location = New System.Drawing.Point(200, 84)
        Me.srcalc.Name = "srcalc"
        Me.srcalc.Text = "0.00/s"
        '
        'lblspellsuccesstitle
        '
        Me.lblspellsuccesstitle.AutoSize = True
        Me.lblspellsuccesstitle.Location = New System.Drawing.Point(10, 112)
        Me.lblspellsuccesstitle.Name = "lblspellsuccesstitle"
        Me.lblspellsuccesstitle.Text = "Spell success"
        '
        'lblskill
        '
        Me.lblskill.AutoSize = True
        Me.lblskill.Location = New System.Drawing.Point(10, 138)
        Me.lblskill.Name = "lblskill"
        Me.lblskill.Text = "Skill:"
        '
        'cmbskill
        '
        Me.cmbskill.FormattingEnabled = True
        Me.cmbskill.Location = New System.Drawing.Point(80, 135)
        Me.cmbskill.Name = "cmbskill"
        Me.cmbskill.Size = New System.Drawing.Size(200, 21)
        '
        'lblspell
        '
        Me.lblspell.AutoSize = True
        Me.lblspell.Location = New System.Drawing.Point(10, 166)
        Me.lblspell.Name = "lblspell"
        Me.lblspell.Text = "Spell:"
        '
        'cmbspell
        '
        Me.cmbspell.FormattingEnabled = True
        Me.cmbspell.Location = New System.Drawing.Point(80, 163)
        Me.cmbspell.Name = "cmbspell"
        Me.cmbspell.Size = New System.Drawing.Size(200, 21)
        '
        'btnSpellHelp
        '
        Me.btnSpellHelp.Location = New System.Drawing.Point(286, 162)
        Me.btnSpellHelp.Name = "btnSpellHelp"
        Me.btnSpellHelp.Size = New System.Drawing.Size(26, 23)
        Me.btnSpellHelp.Text = "?"
        Me.btnSpellHelp.Visible = False
        '
        'lblsuccess
        '
        Me.lblsuccess.AutoSize = True
        Me.lblsuccess.Location = New System.Drawing.Point(10, 196)
        Me.lblsuccess.Name = "lblsuccess"
        Me.lblsuccess.Text = "Success chance:"
        '
        'lblsuccesschance
        '
        Me.lblsuccesschance.AutoSize = True
        Me.lblsuccesschance.Location = New System.Drawing.Point(200, 196)
        Me.lblsuccesschance.Name = "lblsuccesschance"
        Me.lblsuccesschance.Text = "0%"
        '
        'lblmana
        '
        Me.lblmana.AutoSize = True
        Me.lblmana.Location = New System.Drawing.Point(10, 218)
        Me.lblmana.Name = "lblmana"
        Me.lblmana.Text = "Mana cost:"
        '
        'lblmanacost
        '
        Me.lblmanacost.AutoSize = True
        Me.lblmanacost.Location = New System.Drawing.Point(200, 218)
        Me.lblmanacost.Name = "lblmanacost"
        Me.lblmanacost.Text = "0"
        '
        'grpHealing
        '
        Me.grpHealing.Controls.Add(Me.PictureBox25)
        Me.grpHealing.Controls.Add(Me.lblHeal)
        Me.grpHealing.Controls.Add(Me.lblminMaxHeal)
        Me.grpHealing.Controls.Add(Me.lblDamHeal)
        Me.grpHealing.Controls.Add(Me.lblDAMminMaxHeal)
        Me.grpHealing.Controls.Add(Me.lblSuccessHeal)
        Me.grpHealing.Controls.Add(Me.lblchanceHeal)
        Me.grpHealing.Controls.Add(Me.lblHealselftime)
        Me.grpHealing.Controls.Add(Me.lblhealself)
        Me.grpHealing.Controls.Add(Me.lblhealothertime)
        Me.grpHealing.Controls.Add(Me.lblhealother)
        Me.grpHealing.Controls.Add(Me.lblLessH)
        Me.grpHealing.Controls.Add(Me.lbllesserH)
        Me.grpHealing.Controls.Add(Me.lblPoisH)
        Me.grpHealing.Controls.Add(Me.lblpoisonH)
        Me.grpHealing.Controls.Add(Me.lblGpoisH)
        Me.grpHealing.Controls.Add(Me.lblGpoisonH)
        Me.grpHealing.Controls.Add(Me.lblDpoisH)
        Me.grpHealing.Controls.Add(Me.lblDpoisonH)
        Me.grpHealing.Controls.Add(Me.lblLpoisH)
        Me.grpHealing.Controls.Add(Me.lblLpoisonH)
        Me.grpHealing.Controls.Add(Me.lblcressH)
        Me.grpHealing.Controls.Add(Me.lblressH)
        Me.grpHealing.Location = New System.Drawing.Point(664, 8)
        Me.grpHealing.Name = "grpHealing"
        Me.grpHealing.Size = New System.Drawing.Size(320, 260)
        Me.grpHealing.Text = "Healing"
        '
        'PictureBox25
        '
        Me.PictureBox25.Location = New System.Drawing.Point(290, 12)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(24, 24)
        '
        'lblHeal
        '
        Me.lblHeal.AutoSize = True
        Me.lblHeal.Location = New System.Drawing.Point(10, 22)
        Me.lblHeal.Name = "lblHeal"
        Me.lblHeal.Text = "Heal:"
        '
        'lblminMaxHeal
        '
        Me.lblminMaxHeal.AutoSize = True
        Me.lblminMaxHeal.Location = New System.Drawing.Point(200, 22)
        Me.lblminMaxHeal.Name = "lblminMaxHeal"
        Me.lblminMaxHeal.Text = "0 - 0"
        '
        'lblDamHeal
        '
        Me.lblDamHeal.AutoSize = True
        Me.lblDamHeal.Location = New System.Drawing.Point(10, 42)
        Me.lblDamHeal.Name = "lblDamHeal"
        Me.lblDamHeal.Text = "Heal (damaged):"
        '
        'lblDAMminMaxHeal
        '
        Me.lblDAMminMaxHeal.AutoSize = True
        Me.lblDAMminMaxHeal.Location = New System.Drawing.Point(200, 42)
        Me.lblDAMminMaxHeal.Name = "lblDAMminMaxHeal"
        Me.lblDAMminMaxHeal.Text = "0 - 0"
        '
        'lblSuccessHeal
        '
        Me.lblSuccessHeal.AutoSize = True
        Me.lblSuccessHeal.Location = New System.Drawing.Point(10, 62)
        Me.lblSuccessHeal.Name = "lblSuccessHeal"
        Me.lblSuccessHeal.Text = "Success chance:"
        '
        'lblchanceHeal
        '
        Me.lblchanceHeal.AutoSize = True
        Me.lblchanceHeal.Location = New System.Drawing.Point(200, 62)
        Me.lblchanceHeal.Name = "lblchanceHeal"
        Me.lblchanceHeal.Text = "0 %"
        '
        'lblHealselftime
        '
        Me.lblHealselftime.AutoSize = True
        Me.lblHealselftime.Location = New System.Drawing.Point(10, 82)
        Me.lblHealselftime.Name = "lblHealselftime"
        Me.lblHealselftime.Text = "Heal self time:"
        '
        'lblhealself
        '
        Me.lblhealself.AutoSize = True
        Me.lblhealself.Location = New System.Drawing.Point(200, 82)
        Me.lblhealself.Name = "lblhealself"
        Me.lblhealself.Text = "0s"
        '
        'lblhealothertime
        '
        Me.lblhealothertime.AutoSize = True
        Me.lblhealothertime.Location = New System.Drawing.Point(10, 102)
        Me.lblhealothertime.Name = "lblhealothertime"
        Me.lblhealothertime.Text = "Heal other time:"
        '
        'lblhealother
        '
        Me.lblhealother.AutoSize = True
        Me.lblhealother.Location = New System.Drawing.Point(200, 102)
        Me.lblhealother.Name = "lblhealother"
        Me.lblhealother.Text = "0s"
        '
        'lblLessH
        '
        Me.lblLessH.AutoSize = True
        Me.lblLessH.Location = New System.Drawing.Point(10, 122)
        Me.lblLessH.Name = "lblLessH"
        Me.lblLessH.Text = "Lesser poison:"
        '
        'lbllesserH
        '
        Me.lbllesserH.AutoSize = True
        Me.lbllesserH.Location = New System.Drawing.Point(200, 122)
        Me.lbllesserH.Name = "lbllesserH"
        Me.lbllesserH.Text = "0 %"
        '
        'lblPoisH
        '
        Me.lblPoisH.AutoSize = True
        Me.lblPoisH.Location = New System.Drawing.Point(10, 142)
        Me.lblPoisH.Name = "lblPoisH"
        Me.lblPoisH.Text = "Poison:"
        '
        'lblpoisonH
        '
        Me.lblpoisonH.AutoSize = True
        Me.lblpoisonH.Location = New System.Drawing.Point(200, 142)
        Me.lblpoisonH.Name = "lblpoisonH"
        Me.lblpoisonH.Text = "0 %"
        '
        'lblGpoisH
        '
        Me.lblGpoisH.AutoSize = True
        Me.lblGpoisH.Location = New System.Drawing.Point(10, 162)
        Me.lblGpoisH.Name = "lblGpoisH"
        Me.lblGpoisH.Text = "Greater poison:"
        '
        'lblGpoisonH
        '
        Me.lblGpoisonH.AutoSize = True
        Me.lblGpoisonH.Location = New System.Drawing.Point(200, 162)
        Me.lblGpoisonH.Name = "lblGpoisonH"
        Me.lblGpoisonH.Text = "0 %"
        '
        'lblDpoisH
        '
        Me.lblDpoisH.AutoSize = True
        Me.lblDpoisH.Location = New System.Drawing.Point(10, 182)
        Me.lblDpoisH.Name = "lblDpoisH"
        Me.lblDpoisH.Text = "Deadly poison:"
        '
        'lblDpoisonH
        '
        Me.lblDpoisonH.AutoSize = True
        Me.lblDpoisonH.Location = New System.Drawing.Point(200, 182)
        Me.lblDpoisonH.Name = "lblDpoisonH"
        Me.lblDpoisonH.Text = "0 %"
        '
        'lblLpoisH
        '
        Me.lblLpoisH.AutoSize = True
        Me.lblLpoisH.Location = New System.Drawing.Point(10, 202)
        Me.lblLpoisH.Name = "lblLpoisH"
        Me.lblLpoisH.Text = "Lethal poison:"
        '
        'lblLpoisonH
        '
        Me.lblLpoisonH.AutoSize = True
        Me.lblLpoisonH.Location = New System.Drawing.Point(200, 202)
        Me.lblLpoisonH.Name = "lblLpoisonH"
        Me.lblLpoisonH.Text = "0 %"
        '
        'lblcressH
        '
        Me.lblcressH.AutoSize = True
        Me.lblcressH.Location = New System.Drawing.Point(10, 222)
        Me.lblcressH.Name = "lblcressH"
        Me.lblcressH.Text = "Resurrection:"
        '
        'lblressH
        '
        Me.lblressH.AutoSize = True
        Me.lblressH.Location = New System.Drawing.Point(200, 222)
        Me.lblressH.Name = "lblressH"
        Me.lblressH.Text = "0 %"
        '
        'grpVeterinary
        '
        Me.grpVeterinary.Controls.Add(Me.PictureBox26)
        Me.grpVeterinary.Controls.Add(Me.lblVet)
        Me.grpVeterinary.Controls.Add(Me.lblminMaxVet)
        Me.grpVeterinary.Controls.Add(Me.lblDamVet)
        Me.grpVeterinary.Controls.Add(Me.lblDAMminMaxVet)
        Me.grpVeterinary.Controls.Add(Me.lblSuccessVet)
        Me.grpVeterinary.Controls.Add(Me.lblchanceVet)
        Me.grpVeterinary.Controls.Add(Me.lblVetTime)
        Me.grpVeterinary.Controls.Add(Me.Label37)
        Me.grpVeterinary.Controls.Add(Me.lblLessV)
        Me.grpVeterinary.Controls.Add(Me.lbllesserV)
        Me.grpVeterinary.Controls.Add(Me.lblPoisV)
        Me.grpVeterinary.Controls.Add(Me.lblpoisonV)
        Me.grpVeterinary.Controls.Add(Me.lblGpoisV)
        Me.grpVeterinary.Controls.Add(Me.lblGpoisonV)
        Me.grpVeterinary.Controls.Add(Me.lblDpoisV)
        Me.grpVeterinary.Controls.Add(Me.lblDpoisonV)
        Me.grpVeterinary.Controls.Add(Me.lblLpoisV)
        Me.grpVeterinary.Controls.Add(Me.lblLpoisonV)
        Me.grpVeterinary.Controls.Add(Me.lblcressV)
        Me.grpVeterinary.Controls.Add(Me.lblressV)
        Me.grpVeterinary.Location = New System.Drawing.Point(664, 274)
        Me.grpVeterinary.Name = "grpVeterinary"
        Me.grpVeterinary.Size = New System.Drawing.Size(320, 240)
        Me.grpVeterinary.Text = "Veterinary"
        '
        'PictureBox26
        '
        Me.PictureBox26.Location = New System.Drawing.Point(290, 12)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(24, 24)
        '
        'lblVet
        '
        Me.lblVet.AutoSize = True
        Me.lblVet.Location = New System.Drawing.Point(10, 22)
        Me.lblVet.Name = "lblVet"
        Me.lblVet.Text = "Heal:"
        '
        'lblminMaxVet
        '
        Me.lblminMaxVet.AutoSize = True
        Me.lblminMaxVet.Location = New System.Drawing.Point(200, 22)
        Me.lblminMaxVet.Name = "lblminMaxVet"
        Me.lblminMaxVet.Text = "0 - 0"
        '
        'lblDamVet
        '
        Me.lblDamVet.AutoSize = True
        Me.lblDamVet.Location = New System.Drawing.Point(10, 42)
        Me.lblDamVet.Name = "lblDamVet"
        Me.lblDamVet.Text = "Heal (damaged):"
        '
        'lblDAMminMaxVet
        '
        Me.lblDAMminMaxVet.AutoSize = True
        Me.lblDAMminMaxVet.Location = New System.Drawing.Point(200, 42)
        Me.lblDAMminMaxVet.Name = "lblDAMminMaxVet"
        Me.lblDAMminMaxVet.Text = "0 - 0"
        '
        'lblSuccessVet
        '
        Me.lblSuccessVet.AutoSize = True
        Me.lblSuccessVet.Location = New System.Drawing.Point(10, 62)
        Me.lblSuccessVet.Name = "lblSuccessVet"
        Me.lblSuccessVet.Text = "Success chance:"
        '
        'lblchanceVet
        '
        Me.lblchanceVet.AutoSize = True
        Me.lblchanceVet.Location = New System.Drawing.Point(200, 62)
        Me.lblchanceVet.Name = "lblchanceVet"
        Me.lblchanceVet.Text = "0 %"
        '
        'lblVetTime
        '
        Me.lblVetTime.AutoSize = True
        Me.lblVetTime.Location = New System.Drawing.Point(10, 82)
        Me.lblVetTime.Name = "lblVetTime"
        Me.lblVetTime.Text = "Heal time:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(200, 82)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "-"
        '
        'lblLessV
        '
        Me.lblLessV.AutoSize = True
        Me.lblLessV.Location = New System.Drawing.Point(10, 102)
        Me.lblLessV.Name = "lblLessV"
        Me.lblLessV.Text = "Lesser poison:"
        '
        'lbllesserV
        '
        Me.lbllesserV.AutoSize = True
        Me.lbllesserV.Location = New System.Drawing.Point(200, 102)
        Me.lbllesserV.Name = "lbllesserV"
        Me.lbllesserV.Text = "0 %"
        '
        'lblPoisV
        '
        Me.lblPoisV.AutoSize = True
        Me.lblPoisV.Location = New System.Drawing.Point(10, 122)
        Me.lblPoisV.Name = "lblPoisV"
        Me.lblPoisV.Text = "Poison:"
        '
        'lblpoisonV
        '
        Me.lblpoisonV.AutoSize = True
        Me.lblpoisonV.Location = New System.Drawing.Point(200, 122)
        Me.lblpoisonV.Name = "lblpoisonV"
        Me.lblpoisonV.Text = "0 %"
        '
        'lblGpoisV
        '
        Me.lblGpoisV.AutoSize = True
        Me.lblGpoisV.Location = New System.Drawing.Point(10, 142)
        Me.lblGpoisV.Name = "lblGpoisV"
        Me.lblGpoisV.Text = "Greater poison:"
        '
        'lblGpoisonV
        '
        Me.lblGpoisonV.AutoSize = True
        Me.lblGpoisonV.Location = New System.Drawing.Point(200, 142)
        Me.lblGpoisonV.Name = "lblGpoisonV"
        Me.lblGpoisonV.Text = "0 %"
        '
        'lblDpoisV
        '
        Me.lblDpoisV.AutoSize = True
        Me.lblDpoisV.Location = New System.Drawing.Point(10, 162)
        Me.lblDpoisV.Name = "lblDpoisV"
        Me.lblDpoisV.Text = "Deadly poison:"
        '
        'lblDpoisonV
        '
        Me.lblDpoisonV.AutoSize = True
        Me.lblDpoisonV.Location = New System.Drawing.Point(200, 162)
        Me.lblDpoisonV.Name = "lblDpoisonV"
        Me.lblDpoisonV.Text = "0 %"
        '
        'lblLpoisV
        '
        Me.lblLpoisV.AutoSize = True
        Me.lblLpoisV.Location = New System.Drawing.Point(10, 182)
        Me.lblLpoisV.Name = "lblLpoisV"
        Me.lblLpoisV.Text = "Lethal poison:"
        '
        'lblLpoisonV
        '
        Me.lblLpoisonV.AutoSize = True
        Me.lblLpoisonV.Location = New System.Drawing.Point(200, 182)
        Me.lblLpoisonV.Name = "lblLpoisonV"
        Me.lblLpoisonV.Text = "0 %"
        '
        'lblcressV
        '
        Me.lblcressV.AutoSize = True
        Me.lblcressV.Location = New System.Drawing.Point(10, 202)
        Me.lblcressV.Name = "lblcressV"
        Me.lblcressV.Text = "Resurrection:"
        '
        'lblressV
        '
        Me.lblressV.AutoSize = True
        Me.lblressV.Location = New System.Drawing.Point(200, 202)
        Me.lblressV.Name = "lblressV"
        Me.lblressV.Text = "0 %"
        '
        'PictureBox27
        '
        Me.PictureBox27.Location = New System.Drawing.Point(336, 414)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(24, 24)
        '
        'CreatureList
        '
        Me.CreatureList.FormattingEnabled = True
        Me.CreatureList.Location = New System.Drawing.Point(336, 444)
        Me.CreatureList.Name = "CreatureList"
        Me.CreatureList.Size = New System.Drawing.Size(200, 21)
        Me.CreatureList.Visible = False
        '
        'FileList
        '
        Me.FileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14})
        Me.FileList.Location = New System.Drawing.Point(336, 470)
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(200, 100)
        Me.FileList.UseCompatibleStateImageBehavior = False
        Me.FileList.View = System.Windows.Forms.View.Details
        Me.FileList.Visible = False
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Creature"
        Me.ColumnHeader14.Width = 180
        '
        'Notes
        '
        Me.Notes.Controls.Add(Me.FontSelect)
        Me.Notes.Controls.Add(Me.Fontsize)
        Me.Notes.Controls.Add(Me.Bold)
        Me.Notes.Controls.Add(Me.Italic)
        Me.Notes.Controls.Add(Me.Underline)
        Me.Notes.Controls.Add(Me.Strikeout)
        Me.Notes.Controls.Add(Me.alignleft)
        Me.Notes.Controls.Add(Me.aligncenter)
        Me.Notes.Controls.Add(Me.alignright)
        Me.Notes.Controls.Add(Me.ColorPicker1)
        Me.Notes.Controls.Add(Me.Notepad)
        Me.Notes.ImageIndex = 4
        Me.Notes.Location = New System.Drawing.Point(4, 23)
        Me.Notes.Name = "Notes"
        Me.Notes.Padding = New System.Windows.Forms.Padding(3)
        Me.Notes.Size = New System.Drawing.Size(992, 617)
        Me.Notes.Text = "Notes"
        '
        'FontSelect
        '
        Me.FontSelect.FormattingEnabled = True
        Me.FontSelect.Location = New System.Drawing.Point(8, 8)
        Me.FontSelect.Name = "FontSelect"
        Me.FontSelect.Size = New System.Drawing.Size(180, 21)
        '
        'Fontsize
        '
        Me.Fontsize.FormattingEnabled = True
        Me.Fontsize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.Fontsize.Location = New System.Drawing.Point(194, 8)
        Me.Fontsize.Name = "Fontsize"
        Me.Fontsize.Size = New System.Drawing.Size(50, 21)
        '
        'Bold
        '
        Me.Bold.Location = New System.Drawing.Point(250, 7)
        Me.Bold.Name = "Bold"
        Me.Bold.Size = New System.Drawing.Size(26, 23)
        Me.Bold.Text = "B"
        '
        'Italic
        '
        Me.Italic.Location = New System.Drawing.Point(278, 7)
        Me.Italic.Name = "Italic"
        Me.Italic.Size = New System.Drawing.Size(26, 23)
        Me.Italic.Text = "I"
        '
        'Underline
        '
        Me.Underline.Location = New System.Drawing.Point(306, 7)
        Me.Underline.Name = "Underline"
        Me.Underline.Size = New System.Drawing.Size(26, 23)
        Me.Underline.Text = "U"
        '
        'Strikeout
        '
        Me.Strikeout.Location = New System.Drawing.Point(334, 7)
        Me.Strikeout.Name = "Strikeout"
        Me.Strikeout.Size = New System.Drawing.Size(26, 23)
        Me.Strikeout.Text = "S"
        '
        'alignleft
        '
        Me.alignleft.Location = New System.Drawing.Point(368, 7)
        Me.alignleft.Name = "alignleft"
        Me.alignleft.Size = New System.Drawing.Size(50, 23)
        Me.alignleft.Text = "Left"
        '
        'aligncenter
        '
        Me.aligncenter.Location = New System.Drawing.Point(420, 7)
        Me.aligncenter.Name = "aligncenter"
        Me.aligncenter.Size = New System.Drawing.Size(50, 23)
        Me.aligncenter.Text = "Center"
        '
        'alignright
        '
        Me.alignright.Location = New System.Drawing.Point(472, 7)
        Me.alignright.Name = "alignright"
        Me.alignright.Size = New System.Drawing.Size(50, 23)
        Me.alignright.Text = "Right"
        '
        'ColorPicker1
        '
        Me.ColorPicker1.Location = New System.Drawing.Point(530, 7)
        Me.ColorPicker1.Name = "ColorPicker1"
        Me.ColorPicker1.Size = New System.Drawing.Size(60, 23)
        '
        'Notepad
        '
        Me.Notepad.Location = New System.Drawing.Point(8, 36)
        Me.Notepad.Name = "Notepad"
        Me.Notepad.Size = New System.Drawing.Size(972, 570)
        Me.Notepad.Text = ""
        '
        'SpellDamage
        '
        Me.SpellDamage.Controls.Add(Me.SpellDamageTab)
        Me.SpellDamage.Controls.Add(Me.lbltotalspelldamage)
        Me.SpellDamage.Controls.Add(Me.lbltotalSDI)
        Me.SpellDamage.Controls.Add(Me.passiveMagerySpelldamagelbl)
        Me.SpellDamage.Controls.Add(Me.passiveSDI)
        Me.SpellDamage.Controls.Add(Me.passiveMysticismpelldamagelbl)
        Me.SpellDamage.Controls.Add(Me.passiveSDIMyst)
        Me.SpellDamage.Controls.Add(Me.chkReaperform)
        Me.SpellDamage.Controls.Add(Me.chkArcaneempowerment)
        Me.SpellDamage.Controls.Add(Me.grpSpellbook)
        Me.SpellDamage.Controls.Add(Me.lblArcaneCircle)
        Me.SpellDamage.Controls.Add(Me.lblCircleLevel)
        Me.SpellDamage.Controls.Add(Me.btnResetCircle)
        Me.SpellDamage.Controls.Add(Me.Panel1)
        Me.SpellDamage.ImageIndex = 5
        Me.SpellDamage.Location = New System.Drawing.Point(4, 23)
        Me.SpellDamage.Name = "SpellDamage"
        Me.SpellDamage.Padding = New System.Windows.Forms.Padding(3)
        Me.SpellDamage.Size = New System.Drawing.Size(992, 617)
        Me.SpellDamage.Text = "Spell Damage"
        '
        'SpellDamageTab
        '
        Me.SpellDamageTab.Controls.Add(Me.MageryTab)
        Me.SpellDamageTab.Controls.Add(Me.SpellweavingTab)
        Me.SpellDamageTab.Controls.Add(Me.MysticismTab)
        Me.SpellDamageTab.Location = New System.Drawing.Point(8, 8)
        Me.SpellDamageTab.Name = "SpellDamageTab"
        Me.SpellDamageTab.SelectedIndex = 0
        Me.SpellDamageTab.Size = New System.Drawing.Size(480, 570)
        '
        'MageryTab
        '
        Me.MageryTab.Controls.Add(Me.MagerySDI)
        Me.MageryTab.Location = New System.Drawing.Point(4, 22)
        Me.MageryTab.Name = "MageryTab"
        Me.MageryTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MageryTab.Size = New System.Drawing.Size(472, 544)
        Me.MageryTab.Text = "Magery"
        '
        'MagerySDI
        '
        Me.MagerySDI.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19})
        Me.MagerySDI.Location = New System.Drawing.Point(3, 3)
        Me.MagerySDI.Name = "MagerySDI"
        Me.MagerySDI.Size = New System.Drawing.Size(466, 538)
        Me.MagerySDI.UseCompatibleStateImageBehavior = False
        Me.MagerySDI.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Spell"
        Me.ColumnHeader18.Width = 250
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Damage"
        Me.ColumnHeader19.Width = 150
        '
        'SpellweavingTab
        '
        Me.SpellweavingTab.Controls.Add(Me.SpellweavingSDI)
        Me.SpellweavingTab.Location = New System.Drawing.Point(4, 22)
        Me.SpellweavingTab.Name = "SpellweavingTab"
        Me.SpellweavingTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SpellweavingTab.Size = New System.Drawing.Size(472, 544)
        Me.SpellweavingTab.Text = "Spellweaving"
        '
        'SpellweavingSDI
        '
        Me.SpellweavingSDI.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11})
        Me.SpellweavingSDI.Location = New System.Drawing.Point(3, 3)
        Me.SpellweavingSDI.Name = "SpellweavingSDI"
        Me.SpellweavingSDI.Size = New System.Drawing.Size(466, 538)
        Me.SpellweavingSDI.UseCompatibleStateImageBehavior = False
        Me.SpellweavingSDI.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Spell"
        Me.ColumnHeader10.Width = 250
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Damage"
        Me.ColumnHeader11.Width = 150
        '
        'MysticismTab
        '
        Me.MysticismTab.Controls.Add(Me.MysticismSDI)
        Me.MysticismTab.Location = New System.Drawing.Point(4, 22)
        Me.MysticismTab.Name = "MysticismTab"
        Me.MysticismTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MysticismTab.Size = New System.Drawing.Size(472, 544)
        Me.MysticismTab.Text = "Mysticism"
        '
        'MysticismSDI
        '
        Me.MysticismSDI.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13})
        Me.MysticismSDI.Location = New System.Drawing.Point(3, 3)
        Me.MysticismSDI.Name = "MysticismSDI"
        Me.MysticismSDI.Size = New System.Drawing.Size(466, 538)
        Me.MysticismSDI.UseCompatibleStateImageBehavior = False
        Me.MysticismSDI.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Spell"
        Me.ColumnHeader12.Width = 250
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Damage"
        Me.ColumnHeader13.Width = 150
        '
        'lbltotalspelldamage
        '
        Me.lbltotalspelldamage.AutoSize = True
        Me.lbltotalspelldamage.Location = New System.Drawing.Point(500, 14)
        Me.lbltotalspelldamage.Name = "lbltotalspelldamage"
        Me.lbltotalspelldamage.Text = "Spell damage increase:"
        '
        'lbltotalSDI
        '
        Me.lbltotalSDI.AutoSize = True
        Me.lbltotalSDI.Location = New System.Drawing.Point(720, 14)
        Me.lbltotalSDI.Name = "lbltotalSDI"
        Me.lbltotalSDI.Text = "0 %"
        '
        'passiveMagerySpelldamagelbl
        '
        Me.passiveMagerySpelldamagelbl.AutoSize = True
        Me.passiveMagerySpelldamagelbl.Location = New System.Drawing.Point(500, 36)
        Me.passiveMagerySpelldamagelbl.Name = "passiveMagerySpelldamagelbl"
        Me.passiveMagerySpelldamagelbl.Text = "Passive spell damage (magery):"
        '
        'passiveSDI
        '
        Me.passiveSDI.AutoSize = True
        Me.passiveSDI.Location = New System.Drawing.Point(720, 36)
        Me.passiveSDI.Name = "passiveSDI"
        Me.passiveSDI.Text = "0 %"
        '
        'passiveMysticismpelldamagelbl
        '
        Me.passiveMysticismpelldamagelbl.AutoSize = True
        Me.passiveMysticismpelldamagelbl.Location = New System.Drawing.Point(500, 58)
        Me.passiveMysticismpelldamagelbl.Name = "passiveMysticismpelldamagelbl"
        Me.passiveMysticismpelldamagelbl.Text = "Passive spell damage (mysticism):"
        '
        'passiveSDIMyst
        '
        Me.passiveSDIMyst.AutoSize = True
        Me.passiveSDIMyst.Location = New System.Drawing.Point(720, 58)
        Me.passiveSDIMyst.Name = "passiveSDIMyst"
        Me.passiveSDIMyst.Text = "0 %"
        '
        'chkReaperform
        '
        Me.chkReaperform.AutoSize = True
        Me.chkReaperform.Location = New System.Drawing.Point(500, 84)
        Me.chkReaperform.Name = "chkReaperform"
        Me.chkReaperform.Size = New System.Drawing.Size(91, 17)
        Me.chkReaperform.Text = "Reaper form"
        '
        'chkArcaneempowerment
        '
        Me.chkArcaneempowerment.AutoSize = True
        Me.chkArcaneempowerment.Location = New System.Drawing.Point(500, 107)
        Me.chkArcaneempowerment.Name = "chkArcaneempowerment"
        Me.chkArcaneempowerment.Size = New System.Drawing.Size(134, 17)
        Me.chkArcaneempowerment.Text = "Arcane empowerment"
        '
        'grpSpellbook
        '
        Me.grpSpellbook.Controls.Add(Me.rdbSlayer)
        Me.grpSpellbook.Controls.Add(Me.rdbSuperslayer)
        Me.grpSpellbook.Controls.Add(Me.RadioButton1)
        Me.grpSpellbook.Location = New System.Drawing.Point(500, 132)
        Me.grpSpellbook.Name = "grpSpellbook"
        Me.grpSpellbook.Size = New System.Drawing.Size(250, 95)
        Me.grpSpellbook.Text = "Spellbook"
        '
        'rdbSlayer
        '
        Me.rdbSlayer.AutoSize = True
        Me.rdbSlayer.Location = New System.Drawing.Point(10, 20)
        Me.rdbSlayer.Name = "rdbSlayer"
        Me.rdbSlayer.Size = New System.Drawing.Size(61, 17)
        Me.rdbSlayer.Text = "Slayer"
        '
        'rdbSuperslayer
        '
        Me.rdbSuperslayer.AutoSize = True
        Me.rdbSuperslayer.Location = New System.Drawing.Point(10, 43)
        Me.rdbSuperslayer.Name = "rdbSuperslayer"
        Me.rdbSuperslayer.Size = New System.Drawing.Size(97, 17)
        Me.rdbSuperslayer.Text = "Super slayer"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton1.Text = "None"
        '
        'lblArcaneCircle
        '
        Me.lblArcaneCircle.AutoSize = True
        Me.lblArcaneCircle.Location = New System.Drawing.Point(500, 238)
        Me.lblArcaneCircle.Name = "lblArcaneCircle"
        Me.lblArcaneCircle.Text = "Arcane circle:"
        '
        'lblCircleLevel
        '
        Me.lblCircleLevel.AutoSize = True
        Me.lblCircleLevel.Location = New System.Drawing.Point(720, 238)
        Me.lblCircleLevel.Name = "lblCircleLevel"
        Me.lblCircleLevel.Text = "0"
        '
        'btnResetCircle
        '
        Me.btnResetCircle.Location = New System.Drawing.Point(500, 258)
        Me.btnResetCircle.Name = "btnResetCircle"
        Me.btnResetCircle.Size = New System.Drawing.Size(100, 25)
        Me.btnResetCircle.Text = "Reset"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.mago1)
        Me.Panel1.Controls.Add(Me.empty1)
        Me.Panel1.Controls.Add(Me.mago2)
        Me.Panel1.Controls.Add(Me.empty2)
        Me.Panel1.Controls.Add(Me.mago3)
        Me.Panel1.Controls.Add(Me.empty3)
        Me.Panel1.Controls.Add(Me.mago4)
        Me.Panel1.Controls.Add(Me.empty4)
        Me.Panel1.Controls.Add(Me.mago5)
        Me.Panel1.Controls.Add(Me.empty5)
        Me.Panel1.Controls.Add(Me.mago6)
        Me.Panel1.Controls.Add(Me.empty6)
        Me.Panel1.Location = New System.Drawing.Point(500, 292)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 170)
        '
        'mago1
        '
        Me.mago1.BackColor = System.Drawing.Color.SteelBlue
        Me.mago1.Location = New System.Drawing.Point(10, 10)
        Me.mago1.Visible = False
        Me.mago1.Name = "mago1"
        Me.mago1.Size = New System.Drawing.Size(32, 32)
        '
        'empty1
        '
        Me.empty1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.empty1.Location = New System.Drawing.Point(10, 10)
        Me.empty1.Name = "empty1"
        Me.empty1.Size = New System.Drawing.Size(32, 32)
        '
        'mago2
        '
        Me.mago2.BackColor = System.Drawing.Color.SteelBlue
        Me.mago2.Location = New System.Drawing.Point(90, 10)
        Me.mago2.Visible = False
        Me.mago2.Name = "mago2"
        Me.mago2.Size = New System.Drawing.Size(32, 32)
        '
        'empty2
        '
        Me.empty2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.empty2.Location = New System.Drawing.Point(90, 10)
        Me.empty2.Name = "empty2"
        Me.empty2.Size = New System.Drawing.Size(32, 32)
        '
        'mago3
        '
        Me.mago3.BackColor = System.Drawing.Color.SteelBlue
        Me.mago3.Location = New System.Drawing.Point(170, 10)
        Me.mago3.Visible = False
        Me.mago3.Name = "mago3"
        Me.mago3.Size = New System.Drawing.Size(32, 32)
        '
        'empty3
        '
        Me.empty3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.empty3.Location = New System.Drawing.Point(170, 10)
        Me.empty3.Name = "empty3"
        Me.empty3.Size = New System.Drawing.Size(32, 32)
        '
        'mago4
        '
        Me.mago4.BackColor = System.Drawing.Color.SteelBlue
        Me.mago4.Location = New System.Drawing.Point(10, 90)
        Me.mago4.Visible = False
        Me.mago4.Name = "mago4"
        Me.mago4.Size = New System.Drawing.Size(32, 32)
        '
        'empty4
        '
        Me.empty4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.empty4.Location = New System.Drawing.Point(10, 90)
        Me.empty4.Name = "empty4"
        Me.empty4.Size = New System.Drawing.Size(32, 32)
        '
        'mago5
        '
        Me.mago5.BackColor = System.Drawing.Color.SteelBlue
        Me.mago5.Location = New System.Drawing.Point(90, 90)
        Me.mago5.Visible = False
        Me.mago5.Name = "mago5"
        Me.mago5.Size = New System.Drawing.Size(32, 32)
        '
        'empty5
        '
        Me.empty5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.empty5.Location = New System.Drawing.Point(90, 90)
        Me.empty5.Name = "empty5"
        Me.empty5.Size = New System.Drawing.Size(32, 32)
        '
        'mago6
        '
        Me.mago6.BackColor = System.Drawing.Color.SteelBlue
        Me.mago6.Location = New System.Drawing.Point(170, 90)
        Me.mago6.Visible = False
        Me.mago6.Name = "mago6"
        Me.mago6.Size = New System.Drawing.Size(32, 32)
        '
        'empty6
        '
        Me.empty6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.empty6.Location = New System.Drawing.Point(170, 90)
        Me.empty6.Name = "empty6"
        Me.empty6.Size = New System.Drawing.Size(32, 32)
        '
        'CraftingInfo
        '
        Me.CraftingInfo.Controls.Add(Me.lblChooseSkill)
        Me.CraftingInfo.Controls.Add(Me.cmbCraftSkills)
        Me.CraftingInfo.Controls.Add(Me.lstcraftitems)
        Me.CraftingInfo.Controls.Add(Me.lblrequirements)
        Me.CraftingInfo.ImageIndex = 6
        Me.CraftingInfo.Location = New System.Drawing.Point(4, 23)
        Me.CraftingInfo.Name = "CraftingInfo"
        Me.CraftingInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.CraftingInfo.Size = New System.Drawing.Size(992, 617)
        Me.CraftingInfo.Text = "Crafting Info"
        '
        'lblChooseSkill
        '
        Me.lblChooseSkill.AutoSize = True
        Me.lblChooseSkill.Location = New System.Drawing.Point(8, 12)
        Me.lblChooseSkill.Name = "lblChooseSkill"
        Me.lblChooseSkill.Text = "Choose a skill:"
        '
        'cmbCraftSkills
        '
        Me.cmbCraftSkills.FormattingEnabled = True
        Me.cmbCraftSkills.Location = New System.Drawing.Point(120, 9)
        Me.cmbCraftSkills.Name = "cmbCraftSkills"
        Me.cmbCraftSkills.Size = New System.Drawing.Size(200, 21)
        '
        'lstcraftitems
        '
        Me.lstcraftitems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lstcraftitems.ContextMenuStrip = Me.ContextSkill
        Me.lstcraftitems.FullRowSelect = True
        Me.lstcraftitems.Location = New System.Drawing.Point(8, 38)
        Me.lstcraftitems.Name = "lstcraftitems"
        Me.lstcraftitems.Size = New System.Drawing.Size(700, 560)
        Me.lstcraftitems.UseCompatibleStateImageBehavior = False
        Me.lstcraftitems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Item name"
        Me.ColumnHeader1.Width = 220
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Recipe"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Min skill"
        Me.ColumnHeader7.Width = 70
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Success chance"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Exceptional chance"
        Me.ColumnHeader9.Width = 120
        '
        'lblrequirements
        '
        Me.lblrequirements.Location = New System.Drawing.Point(716, 38)
        Me.lblrequirements.Name = "lblrequirements"
        Me.lblrequirements.Size = New System.Drawing.Size(264, 300)
        '
        'StatSkills
        '
        Me.StatSkills.Controls.Add(Me.StatScroll)
        Me.StatSkills.Controls.Add(Me.CharNameLbl)
        Me.StatSkills.Controls.Add(Me.CharName)
        Me.StatSkills.Controls.Add(Me.ShardLbl)
        Me.StatSkills.Controls.Add(Me.ShardList)
        Me.StatSkills.Controls.Add(Me.RaceBox)
        Me.StatSkills.Controls.Add(Me.StrLBL)
        Me.StatSkills.Controls.Add(Me.str)
        Me.StatSkills.Controls.Add(Me.strBonus)
        Me.StatSkills.Controls.Add(Me.DexLBL)
        Me.StatSkills.Controls.Add(Me.dex)
        Me.StatSkills.Controls.Add(Me.dexBonus)
        Me.StatSkills.Controls.Add(Me.IntLBL)
        Me.StatSkills.Controls.Add(Me.int)
        Me.StatSkills.Controls.Add(Me.intBonus)
        Me.StatSkills.Controls.Add(Me.StatLabel)
        Me.StatSkills.Controls.Add(Me.StatCap)
        Me.StatSkills.Controls.Add(Me.HPlbl)
        Me.StatSkills.Controls.Add(Me.HP)
        Me.StatSkills.Controls.Add(Me.hpBonus)
        Me.StatSkills.Controls.Add(Me.staminaLbl)
        Me.StatSkills.Controls.Add(Me.Stam)
        Me.StatSkills.Controls.Add(Me.stamBonus)
        Me.StatSkills.Controls.Add(Me.ManaLbl)
        Me.StatSkills.Controls.Add(Me.Mana)
        Me.StatSkills.Controls.Add(Me.manaBonus)
        Me.StatSkills.Controls.Add(Me.WeightLBL)
        Me.StatSkills.Controls.Add(Me.Weight)
        Me.StatSkills.Controls.Add(Me.avatar)
        Me.StatSkills.Controls.Add(Me.imageFile)
        Me.StatSkills.Controls.Add(Me.uoaStream)
        Me.StatSkills.Controls.Add(Me.SpellsBox)
        Me.StatSkills.Controls.Add(Me.SkillBox)
        Me.StatSkills.Controls.Add(Me.SoulstonesLBL)
        Me.StatSkills.Controls.Add(Me.SoulstoneView)
        Me.StatSkills.Controls.Add(Me.Absorb)
        Me.StatSkills.Controls.Add(Me.Destroy)
        Me.StatSkills.ImageIndex = 0
        Me.StatSkills.Location = New System.Drawing.Point(4, 23)
        Me.StatSkills.Name = "StatSkills"
        Me.StatSkills.Padding = New System.Windows.Forms.Padding(3)
        Me.StatSkills.Size = New System.Drawing.Size(992, 617)
        Me.StatSkills.Text = "Stats & Skills"
        '
        'StatScroll
        '
        Me.StatScroll.Location = New System.Drawing.Point(150, 120)
        Me.StatScroll.Maximum = 150
        Me.StatScroll.Minimum = 10
        Me.StatScroll.Name = "StatScroll"
        Me.StatScroll.Size = New System.Drawing.Size(150, 45)
        Me.StatScroll.Value = 10
        Me.StatScroll.Visible = False
        '
        'CharNameLbl
        '
        Me.CharNameLbl.AutoSize = True
        Me.CharNameLbl.Location = New System.Drawing.Point(8, 12)
        Me.CharNameLbl.Name = "CharNameLbl"
        Me.CharNameLbl.Text = "Name:"
        '
        'CharName
        '
        Me.CharName.Location = New System.Drawing.Point(100, 9)
        Me.CharName.Name = "CharName"
        Me.CharName.Size = New System.Drawing.Size(190, 20)
        '
        'ShardLbl
        '
        Me.ShardLbl.AutoSize = True
        Me.ShardLbl.Location = New System.Drawing.Point(8, 40)
        Me.ShardLbl.Name = "ShardLbl"
        Me.ShardLbl.Text = "Shard:"
        '
        'ShardList
        '
        Me.ShardList.FormattingEnabled = True
        Me.ShardList.Location = New System.Drawing.Point(100, 37)
        Me.ShardList.Name = "ShardList"
        Me.ShardList.Size = New System.Drawing.Size(190, 21)
        '
        'RaceBox
        '
        Me.RaceBox.Controls.Add(Me.human)
        Me.RaceBox.Controls.Add(Me.elf)
        Me.RaceBox.Controls.Add(Me.gargoyle)
        Me.RaceBox.Location = New System.Drawing.Point(8, 64)
        Me.RaceBox.Name = "RaceBox"
        Me.RaceBox.Size = New System.Drawing.Size(282, 46)
        Me.RaceBox.Text = "Race"
        '
        'human
        '
        Me.human.AutoSize = True
        Me.human.Location = New System.Drawing.Point(10, 19)
        Me.human.Name = "human"
        Me.human.Size = New System.Drawing.Size(54, 17)
        Me.human.Text = "Human"
        '
        'elf
        '
        Me.elf.AutoSize = True
        Me.elf.Location = New System.Drawing.Point(100, 19)
        Me.elf.Name = "elf"
        Me.elf.Size = New System.Drawing.Size(42, 17)
        Me.elf.Text = "Elf"
        '
        'gargoyle
        '
        Me.gargoyle.AutoSize = True
        Me.gargoyle.Location = New System.Drawing.Point(190, 19)
        Me.gargoyle.Name = "gargoyle"
        Me.gargoyle.Size = New System.Drawing.Size(73, 17)
        Me.gargoyle.Text = "Gargoyle"
        '
        'StrLBL
        '
        Me.StrLBL.AutoSize = True
        Me.StrLBL.Location = New System.Drawing.Point(8, 123)
        Me.StrLBL.Name = "StrLBL"
        Me.StrLBL.Text = "Strength:"
        '
        'str
        '
        Me.str.Location = New System.Drawing.Point(100, 120)
        Me.str.Name = "str"
        Me.str.ReadOnly = True
        Me.str.Size = New System.Drawing.Size(50, 20)
        Me.str.Tag = "10"
        Me.str.Text = "10"
        '
        'strBonus
        '
        Me.strBonus.AutoSize = True
        Me.strBonus.Location = New System.Drawing.Point(156, 123)
        Me.strBonus.Name = "strBonus"
        Me.strBonus.Tag = "0"
        Me.strBonus.Text = "(+0)"
        '
        'DexLBL
        '
        Me.DexLBL.AutoSize = True
        Me.DexLBL.Location = New System.Drawing.Point(8, 149)
        Me.DexLBL.Name = "DexLBL"
        Me.DexLBL.Text = "Dexterity:"
        '
        'dex
        '
        Me.dex.Location = New System.Drawing.Point(100, 146)
        Me.dex.Name = "dex"
        Me.dex.ReadOnly = True
        Me.dex.Size = New System.Drawing.Size(50, 20)
        Me.dex.Tag = "10"
        Me.dex.Text = "10"
        '
        'dexBonus
        '
        Me.dexBonus.AutoSize = True
        Me.dexBonus.Location = New System.Drawing.Point(156, 149)
        Me.dexBonus.Name = "dexBonus"
        Me.dexBonus.Tag = "0"
        Me.dexBonus.Text = "(+0)"
        '
        'IntLBL
        '
        Me.IntLBL.AutoSize = True
        Me.IntLBL.Location = New System.Drawing.Point(8, 175)
        Me.IntLBL.Name = "IntLBL"
        Me.IntLBL.Text = "Intelligence:"
        '
        'int
        '
        Me.int.Location = New System.Drawing.Point(100, 172)
        Me.int.Name = "int"
        Me.int.ReadOnly = True
        Me.int.Size = New System.Drawing.Size(50, 20)
        Me.int.Tag = "10"
        Me.int.Text = "10"
        '
        'intBonus
        '
        Me.intBonus.AutoSize = True
        Me.intBonus.Location = New System.Drawing.Point(156, 175)
        Me.intBonus.Name = "intBonus"
        Me.intBonus.Tag = "0"
        Me.intBonus.Text = "(+0)"
        '
        'StatLabel
        '
        Me.StatLabel.AutoSize = True
        Me.StatLabel.Location = New System.Drawing.Point(8, 201)
        Me.StatLabel.Name = "StatLabel"
        Me.StatLabel.Text = "Stat cap:"
        '
        'StatCap
        '
        Me.StatCap.FormattingEnabled = True
        Me.StatCap.Items.AddRange(New Object() {"225", "230", "235", "240", "245", "250", "255"})
        Me.StatCap.Location = New System.Drawing.Point(100, 198)
        Me.StatCap.Name = "StatCap"
        Me.StatCap.Size = New System.Drawing.Size(60, 21)
        '
        'HPlbl
        '
        Me.HPlbl.AutoSize = True
        Me.HPlbl.Location = New System.Drawing.Point(8, 232)
        Me.HPlbl.Name = "HPlbl"
        Me.HPlbl.Text = "Hit points:"
        '
        'HP
        '
        Me.HP.AutoSize = True
        Me.HP.Location = New System.Drawing.Point(100, 232)
        Me.HP.Name = "HP"
        Me.HP.Tag = "0"
        Me.HP.Text = "0"
        '
        'hpBonus
        '
        Me.hpBonus.AutoSize = True
        Me.hpBonus.Location = New System.Drawing.Point(156, 232)
        Me.hpBonus.Name = "hpBonus"
        Me.hpBonus.Text = "(+0)"
        '
        'staminaLbl
        '
        Me.staminaLbl.AutoSize = True
        Me.staminaLbl.Location = New System.Drawing.Point(8, 252)
        Me.staminaLbl.Name = "staminaLbl"
        Me.staminaLbl.Text = "Stamina:"
        '
        'Stam
        '
        Me.Stam.AutoSize = True
        Me.Stam.Location = New System.Drawing.Point(100, 252)
        Me.Stam.Name = "Stam"
        Me.Stam.Tag = "0"
        Me.Stam.Text = "0"
        '
        'stamBonus
        '
        Me.stamBonus.AutoSize = True
        Me.stamBonus.Location = New System.Drawing.Point(156, 252)
        Me.stamBonus.Name = "stamBonus"
        Me.stamBonus.Text = "(+0)"
        '
        'ManaLbl
        '
        Me.ManaLbl.AutoSize = True
        Me.ManaLbl.Location = New System.Drawing.Point(8, 272)
        Me.ManaLbl.Name = "ManaLbl"
        Me.ManaLbl.Text = "Mana:"
        '
        'Mana
        '
        Me.Mana.AutoSize = True
        Me.Mana.Location = New System.Drawing.Point(100, 272)
        Me.Mana.Name = "Mana"
        Me.Mana.Tag = "0"
        Me.Mana.Text = "0"
        '
        'manaBonus
        '
        Me.manaBonus.AutoSize = True
        Me.manaBonus.Location = New System.Drawing.Point(156, 272)
        Me.manaBonus.Name = "manaBonus"
        Me.manaBonus.Text = "(+0)"
        '
        'WeightLBL
        '
        Me.WeightLBL.AutoSize = True
        Me.WeightLBL.Location = New System.Drawing.Point(8, 292)
        Me.WeightLBL.Name = "WeightLBL"
        Me.WeightLBL.Text = "Weight:"
        '
        'Weight
        '
        Me.Weight.AutoSize = True
        Me.Weight.Location = New System.Drawing.Point(100, 292)
        Me.Weight.Name = "Weight"
        Me.Weight.Text = "0 / 0"
        '
        'avatar
        '
        Me.avatar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.avatar.ContextMenuStrip = Me.avatarmenu
        Me.avatar.Location = New System.Drawing.Point(8, 316)
        Me.avatar.Name = "avatar"
        Me.avatar.Size = New System.Drawing.Size(150, 150)
        Me.avatar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'imageFile
        '
        Me.imageFile.Location = New System.Drawing.Point(164, 316)
        Me.imageFile.Name = "imageFile"
        Me.imageFile.Size = New System.Drawing.Size(120, 20)
        Me.imageFile.Visible = False
        '
        'uoaStream
        '
        Me.uoaStream.Location = New System.Drawing.Point(164, 340)
        Me.uoaStream.Name = "uoaStream"
        Me.uoaStream.Size = New System.Drawing.Size(120, 20)
        Me.uoaStream.Visible = False
        '
        'SpellsBox
        '
        Me.SpellsBox.Controls.Add(Me.Protection)
        Me.SpellsBox.Controls.Add(Me.ReactiveArmor)
        Me.SpellsBox.Controls.Add(Me.MagicReflection)
        Me.SpellsBox.Controls.Add(Me.DivineFury)
        Me.SpellsBox.Controls.Add(Me.WraithForm)
        Me.SpellsBox.Controls.Add(Me.LichForm)
        Me.SpellsBox.Controls.Add(Me.VampiricEmbrace)
        Me.SpellsBox.Controls.Add(Me.HorrificBeast)
        Me.SpellsBox.Controls.Add(Me.StoneForm)
        Me.SpellsBox.Location = New System.Drawing.Point(8, 474)
        Me.SpellsBox.Name = "SpellsBox"
        Me.SpellsBox.Size = New System.Drawing.Size(282, 118)
        Me.SpellsBox.Text = "Spells"
        '
        'Protection
        '
        Me.Protection.AutoSize = True
        Me.Protection.Location = New System.Drawing.Point(8, 18)
        Me.Protection.Name = "Protection"
        Me.Protection.Size = New System.Drawing.Size(85, 17)
        Me.Protection.Text = "Protection"
        '
        'ReactiveArmor
        '
        Me.ReactiveArmor.AutoSize = True
        Me.ReactiveArmor.Location = New System.Drawing.Point(144, 18)
        Me.ReactiveArmor.Name = "ReactiveArmor"
        Me.ReactiveArmor.Size = New System.Drawing.Size(109, 17)
        Me.ReactiveArmor.Text = "Reactive armor"
        '
        'MagicReflection
        '
        Me.MagicReflection.AutoSize = True
        Me.MagicReflection.Location = New System.Drawing.Point(8, 37)
        Me.MagicReflection.Name = "MagicReflection"
        Me.MagicReflection.Size = New System.Drawing.Size(122, 17)
        Me.MagicReflection.Text = "Magic reflection"
        '
        'DivineFury
        '
        Me.DivineFury.AutoSize = True
        Me.DivineFury.Location = New System.Drawing.Point(144, 37)
        Me.DivineFury.Name = "DivineFury"
        Me.DivineFury.Size = New System.Drawing.Size(91, 17)
        Me.DivineFury.Text = "Divine fury"
        '
        'WraithForm
        '
        Me.WraithForm.AutoSize = True
        Me.WraithForm.Location = New System.Drawing.Point(8, 56)
        Me.WraithForm.Name = "WraithForm"
        Me.WraithForm.Size = New System.Drawing.Size(91, 17)
        Me.WraithForm.Text = "Wraith form"
        '
        'LichForm
        '
        Me.LichForm.AutoSize = True
        Me.LichForm.Location = New System.Drawing.Point(144, 56)
        Me.LichForm.Name = "LichForm"
        Me.LichForm.Size = New System.Drawing.Size(79, 17)
        Me.LichForm.Text = "Lich form"
        '
        'VampiricEmbrace
        '
        Me.VampiricEmbrace.AutoSize = True
        Me.VampiricEmbrace.Location = New System.Drawing.Point(8, 75)
        Me.VampiricEmbrace.Name = "VampiricEmbrace"
        Me.VampiricEmbrace.Size = New System.Drawing.Size(122, 17)
        Me.VampiricEmbrace.Text = "Vampiric embrace"
        '
        'HorrificBeast
        '
        Me.HorrificBeast.AutoSize = True
        Me.HorrificBeast.Location = New System.Drawing.Point(144, 75)
        Me.HorrificBeast.Name = "HorrificBeast"
        Me.HorrificBeast.Size = New System.Drawing.Size(109, 17)
        Me.HorrificBeast.Text = "Horrific beast"
        '
        'StoneForm
        '
        Me.StoneForm.AutoSize = True
        Me.StoneForm.Location = New System.Drawing.Point(8, 94)
        Me.StoneForm.Name = "StoneForm"
        Me.StoneForm.Size = New System.Drawing.Size(85, 17)
        Me.StoneForm.Text = "Stone form"
        '
        'SkillBox
        '
        Me.SkillBox.Controls.Add(Me.SkillList)
        Me.SkillBox.Controls.Add(Me.TextBox1)
        Me.SkillBox.Controls.Add(Me.SopCaps)
        Me.SkillBox.Controls.Add(Me.SkillTableLbl)
        Me.SkillBox.Controls.Add(Me.SkillListView)
        Me.SkillBox.Controls.Add(Me.AddSkill)
        Me.SkillBox.Controls.Add(Me.Removeskill)
        Me.SkillBox.Controls.Add(Me.soulstoneSkill)
        Me.SkillBox.Controls.Add(Me.SaveCaps)
        Me.SkillBox.Controls.Add(Me.ShowReal)
        Me.SkillBox.Controls.Add(Me.ShowOvercap)
        Me.SkillBox.Controls.Add(Me.SkillLabel)
        Me.SkillBox.Controls.Add(Me.Skillcap)
        Me.SkillBox.Controls.Add(Me.SkillTotal)
        Me.SkillBox.Controls.Add(Me.lblremaining)
        Me.SkillBox.Controls.Add(Me.txtremain)
        Me.SkillBox.Controls.Add(Me.UOAImport)
        Me.SkillBox.Controls.Add(Me.ECImport)
        Me.SkillBox.Location = New System.Drawing.Point(300, 6)
        Me.SkillBox.Name = "SkillBox"
        Me.SkillBox.Size = New System.Drawing.Size(420, 600)
        Me.SkillBox.Text = "Skills"
        '
        'SkillList
        '
        Me.SkillList.FormattingEnabled = True
        Me.SkillList.Location = New System.Drawing.Point(8, 60)
        Me.SkillList.Name = "SkillList"
        Me.SkillList.Size = New System.Drawing.Size(150, 21)
        Me.SkillList.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(160, 60)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 20)
        Me.TextBox1.Visible = False
        '
        'SopCaps
        '
        Me.SopCaps.FormattingEnabled = True
        Me.SopCaps.Items.AddRange(New Object() {"100", "105", "110", "115", "120"})
        Me.SopCaps.Location = New System.Drawing.Point(220, 60)
        Me.SopCaps.Name = "SopCaps"
        Me.SopCaps.Size = New System.Drawing.Size(50, 21)
        Me.SopCaps.Visible = False
        '
        'SkillTableLbl
        '
        Me.SkillTableLbl.AutoSize = True
        Me.SkillTableLbl.Location = New System.Drawing.Point(8, 18)
        Me.SkillTableLbl.Name = "SkillTableLbl"
        Me.SkillTableLbl.Text = "Skill table"
        '
        'SkillListView
        '
        Me.SkillListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Skills, Me.Value, Me.Bonus, Me.Cap, Me.Total})
        Me.SkillListView.FullRowSelect = True
        Me.SkillListView.LabelEdit = True
        Me.SkillListView.Location = New System.Drawing.Point(8, 36)
        Me.SkillListView.Name = "SkillListView"
        Me.SkillListView.Size = New System.Drawing.Size(404, 400)
        Me.SkillListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.SkillListView.UseCompatibleStateImageBehavior = False
        Me.SkillListView.View = System.Windows.Forms.View.Details
        '
        'Skills
        '
        Me.Skills.Text = "Skills"
        Me.Skills.Width = 150
        '
        'Value
        '
        Me.Value.Text = "Value"
        Me.Value.Width = 60
        '
        'Bonus
        '
        Me.Bonus.Text = "Bonus"
        Me.Bonus.Width = 60
        '
        'Cap
        '
        Me.Cap.Text = "Cap"
        Me.Cap.Width = 55
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.Width = 55
        '
        'AddSkill
        '
        Me.AddSkill.Location = New System.Drawing.Point(8, 442)
        Me.AddSkill.Name = "AddSkill"
        Me.AddSkill.Size = New System.Drawing.Size(97, 25)
        Me.AddSkill.Text = "Add skill"
        '
        'Removeskill
        '
        Me.Removeskill.Location = New System.Drawing.Point(109, 442)
        Me.Removeskill.Name = "Removeskill"
        Me.Removeskill.Size = New System.Drawing.Size(97, 25)
        Me.Removeskill.Text = "Remove skill"
        '
        'soulstoneSkill
        '
        Me.soulstoneSkill.Location = New System.Drawing.Point(210, 442)
        Me.soulstoneSkill.Name = "soulstoneSkill"
        Me.soulstoneSkill.Size = New System.Drawing.Size(97, 25)
        Me.soulstoneSkill.Text = "Soulstone"
        '
        'SaveCaps
        '
        Me.SaveCaps.Location = New System.Drawing.Point(311, 442)
        Me.SaveCaps.Name = "SaveCaps"
        Me.SaveCaps.Size = New System.Drawing.Size(97, 25)
        Me.SaveCaps.Text = "Save caps"
        Me.SaveCaps.Visible = False
        '
        'ShowReal
        '
        Me.ShowReal.AutoSize = True
        Me.ShowReal.Location = New System.Drawing.Point(8, 474)
        Me.ShowReal.Name = "ShowReal"
        Me.ShowReal.Size = New System.Drawing.Size(122, 17)
        Me.ShowReal.Text = "Show real values"
        '
        'ShowOvercap
        '
        Me.ShowOvercap.AutoSize = True
        Me.ShowOvercap.Location = New System.Drawing.Point(200, 474)
        Me.ShowOvercap.Name = "ShowOvercap"
        Me.ShowOvercap.Size = New System.Drawing.Size(97, 17)
        Me.ShowOvercap.Text = "Show overcap"
        '
        'SkillLabel
        '
        Me.SkillLabel.AutoSize = True
        Me.SkillLabel.Location = New System.Drawing.Point(8, 503)
        Me.SkillLabel.Name = "SkillLabel"
        Me.SkillLabel.Text = "Skill cap:"
        '
        'Skillcap
        '
        Me.Skillcap.FormattingEnabled = True
        Me.Skillcap.Items.AddRange(New Object() {"700", "705", "710", "715", "720"})
        Me.Skillcap.Location = New System.Drawing.Point(100, 500)
        Me.Skillcap.Name = "Skillcap"
        Me.Skillcap.Size = New System.Drawing.Size(60, 21)
        '
        'SkillTotal
        '
        Me.SkillTotal.Location = New System.Drawing.Point(170, 500)
        Me.SkillTotal.Name = "SkillTotal"
        Me.SkillTotal.ReadOnly = True
        Me.SkillTotal.Size = New System.Drawing.Size(60, 20)
        '
        'lblremaining
        '
        Me.lblremaining.AutoSize = True
        Me.lblremaining.Location = New System.Drawing.Point(8, 531)
        Me.lblremaining.Name = "lblremaining"
        Me.lblremaining.Text = "Remaining:"
        '
        'txtremain
        '
        Me.txtremain.Location = New System.Drawing.Point(100, 528)
        Me.txtremain.Name = "txtremain"
        Me.txtremain.ReadOnly = True
        Me.txtremain.Size = New System.Drawing.Size(60, 20)
        '
        'UOAImport
        '
        Me.UOAImport.Location = New System.Drawing.Point(8, 560)
        Me.UOAImport.Name = "UOAImport"
        Me.UOAImport.Size = New System.Drawing.Size(198, 25)
        Me.UOAImport.Text = "Import from UOAssist"
        '
        'ECImport
        '
        Me.ECImport.Location = New System.Drawing.Point(210, 560)
        Me.ECImport.Name = "ECImport"
        Me.ECImport.Size = New System.Drawing.Size(198, 25)
        Me.ECImport.Text = "Import from Enhanced Client"
        '
        'SoulstonesLBL
        '
        Me.SoulstonesLBL.AutoSize = True
        Me.SoulstonesLBL.Location = New System.Drawing.Point(730, 12)
        Me.SoulstonesLBL.Name = "SoulstonesLBL"
        Me.SoulstonesLBL.Text = "Soulstones"
        '
        'SoulstoneView
        '
        Me.SoulstoneView.Location = New System.Drawing.Point(730, 30)
        Me.SoulstoneView.Name = "SoulstoneView"
        Me.SoulstoneView.Size = New System.Drawing.Size(250, 420)
        Me.SoulstoneView.SmallImageList = Me.Images
        Me.SoulstoneView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.SoulstoneView.UseCompatibleStateImageBehavior = False
        Me.SoulstoneView.View = System.Windows.Forms.View.List
        '
        'Absorb
        '
        Me.Absorb.Location = New System.Drawing.Point(730, 456)
        Me.Absorb.Name = "Absorb"
        Me.Absorb.Size = New System.Drawing.Size(122, 25)
        Me.Absorb.Text = "Absorb"
        '
        'Destroy
        '
        Me.Destroy.Location = New System.Drawing.Point(858, 456)
        Me.Destroy.Name = "Destroy"
        Me.Destroy.Size = New System.Drawing.Size(122, 25)
        Me.Destroy.Text = "Destroy"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 668)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1000, 22)
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SavedLbl
        '
        Me.SavedLbl.Name = "SavedLbl"
        Me.SavedLbl.Text = "Saved"
        '
        'ContextMain
        '
        Me.ContextMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditItemToolStripMenuItem, Me.ToolStripSeparator8, Me.NewItemToolStripMenuItem, Me.ToolStripSeparator9, Me.RemoveToolStripMenuItem})
        Me.ContextMain.Name = "ContextMain"
        Me.ContextMain.Size = New System.Drawing.Size(130, 82)
        '
        'EditItemToolStripMenuItem
        '
        Me.EditItemToolStripMenuItem.Name = "EditItemToolStripMenuItem"
        Me.EditItemToolStripMenuItem.Text = "Edit item"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'NewItemToolStripMenuItem
        '
        Me.NewItemToolStripMenuItem.Name = "NewItemToolStripMenuItem"
        Me.NewItemToolStripMenuItem.Text = "New"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'ContextSkill
        '
        Me.ContextSkill.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.learnskillmenu})
        Me.ContextSkill.Name = "ContextSkill"
        Me.ContextSkill.Size = New System.Drawing.Size(150, 26)
        '
        'learnskillmenu
        '
        Me.learnskillmenu.Name = "learnskillmenu"
        Me.learnskillmenu.Text = "Learn this skill"
        '
        'avatarmenu
        '
        Me.avatarmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeAvatarToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.RemoveToolStripMenuItem1})
        Me.avatarmenu.Name = "avatarmenu"
        Me.avatarmenu.Size = New System.Drawing.Size(150, 70)
        '
        'ChangeAvatarToolStripMenuItem
        '
        Me.ChangeAvatarToolStripMenuItem.Name = "ChangeAvatarToolStripMenuItem"
        Me.ChangeAvatarToolStripMenuItem.Text = "Change avatar"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Save as..."
        '
        'RemoveToolStripMenuItem1
        '
        Me.RemoveToolStripMenuItem1.Name = "RemoveToolStripMenuItem1"
        Me.RemoveToolStripMenuItem1.Text = "Remove"
        '
        'OFD
        '
        Me.OFD.Filter = "UO Template Editor character (*.uteChar)|*.uteChar"
        '
        'OFD2
        '
        Me.OFD2.Filter = "UO Template Editor pack (*.utePack)|*.utePack"
        '
        'SFD
        '
        Me.SFD.DefaultExt = "utePack"
        Me.SFD.Filter = "UO Template Editor pack (*.utePack)|*.utePack"
        '
        'ofdimg
        '
        Me.ofdimg.Filter = "Images (*.jpg;*.gif;*.png;*.bmp)|*.jpg;*.gif;*.png;*.bmp"
        '
        'sfd2
        '
        Me.sfd2.Filter = "JPEG (*.jpg)|*.jpg|GIF (*.gif)|*.gif|PNG (*.png)|*.png"
        '
        'TabImages
        '
        Me.TabImages.ImageStream = CType(resources.GetObject("TabImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImages.TransparentColor = System.Drawing.Color.Transparent
        Me.TabImages.Images.SetKeyName(0, "StatSkills.png")
        Me.TabImages.Images.SetKeyName(1, "Equipment.png")
        Me.TabImages.Images.SetKeyName(2, "MyStable.png")
        Me.TabImages.Images.SetKeyName(3, "AdvancedInfo.png")
        Me.TabImages.Images.SetKeyName(4, "Notes.png")
        Me.TabImages.Images.SetKeyName(5, "SpellDamage.png")
        Me.TabImages.Images.SetKeyName(6, "CraftingInfo.png")
        '
        'Images
        '
        Me.Images.ImageStream = CType(resources.GetObject("Images.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Images.TransparentColor = System.Drawing.Color.Transparent
        Me.Images.Images.SetKeyName(0, "soulstone1.png")
        Me.Images.Images.SetKeyName(1, "soulstone2.png")
        Me.Images.Images.SetKeyName(2, "soulstone3.png")
        '
        'MagicImages
        '
        Me.MagicImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.MagicImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.MagicImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 690)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UO Template Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Equipment.ResumeLayout(False)
        Me.Equipment.PerformLayout()
        Me.ItemBox.ResumeLayout(False)
        Me.ItemBox.PerformLayout()
        Me.PropsPanel.ResumeLayout(False)
        Me.PropsPanel.PerformLayout()
        Me.SetPropsPanel.ResumeLayout(False)
        Me.SetPropsPanel.PerformLayout()
        Me.SetBox.ResumeLayout(False)
        Me.SetBox.PerformLayout()
        Me.MyStable.ResumeLayout(False)
        Me.MyStable.PerformLayout()
        Me.Slots.ResumeLayout(False)
        Me.Slots.PerformLayout()
        Me.PetBox.ResumeLayout(False)
        Me.PetBox.PerformLayout()
        Me.AdvancedInfo.ResumeLayout(False)
        Me.AdvancedInfo.PerformLayout()
        Me.grpCombat.ResumeLayout(False)
        Me.grpCombat.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpFireHorn.ResumeLayout(False)
        Me.grpFireHorn.PerformLayout()
        Me.grpMagic.ResumeLayout(False)
        Me.grpMagic.PerformLayout()
        Me.grpHealing.ResumeLayout(False)
        Me.grpHealing.PerformLayout()
        Me.grpVeterinary.ResumeLayout(False)
        Me.grpVeterinary.PerformLayout()
        Me.Notes.ResumeLayout(False)
        Me.Notes.PerformLayout()
        Me.SpellDamage.ResumeLayout(False)
        Me.SpellDamage.PerformLayout()
        Me.SpellDamageTab.ResumeLayout(False)
        Me.MageryTab.ResumeLayout(False)
        Me.MageryTab.PerformLayout()
        Me.SpellweavingTab.ResumeLayout(False)
        Me.SpellweavingTab.PerformLayout()
        Me.MysticismTab.ResumeLayout(False)
        Me.MysticismTab.PerformLayout()
        Me.grpSpellbook.ResumeLayout(False)
        Me.grpSpellbook.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.CraftingInfo.ResumeLayout(False)
        Me.CraftingInfo.PerformLayout()
        Me.StatSkills.ResumeLayout(False)
        Me.StatSkills.PerformLayout()
        Me.RaceBox.ResumeLayout(False)
        Me.RaceBox.PerformLayout()
        Me.SpellsBox.ResumeLayout(False)
        Me.SpellsBox.PerformLayout()
        Me.SkillBox.ResumeLayout(False)
        Me.SkillBox.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMain.ResumeLayout(False)
        Me.ContextSkill.ResumeLayout(False)
        Me.avatarmenu.ResumeLayout(False)
        CType(Me.ProprsPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StaminaTestbar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mago1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empty1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mago2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empty2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mago3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empty3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mago4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empty4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mago5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empty5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mago6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empty6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatScroll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.avatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TalismanItem As System.Windows.Forms.Button
    Friend WithEvents NeckItem As System.Windows.Forms.Button
    Friend WithEvents EarsItem As System.Windows.Forms.Button
    Friend WithEvents HeadItem As System.Windows.Forms.Button
    Friend WithEvents ItemBox As System.Windows.Forms.GroupBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents PropertyList As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModList As BaseTools.AutoCompleteCombo
    Friend WithEvents StableSlots As System.Windows.Forms.Label
    Friend WithEvents Slots As System.Windows.Forms.GroupBox
    Friend WithEvents Slot14 As System.Windows.Forms.Button
    Friend WithEvents Slot13 As System.Windows.Forms.Button
    Friend WithEvents Slot12 As System.Windows.Forms.Button
    Friend WithEvents Slot11 As System.Windows.Forms.Button
    Friend WithEvents Slot10 As System.Windows.Forms.Button
    Friend WithEvents Slot9 As System.Windows.Forms.Button
    Friend WithEvents Slot8 As System.Windows.Forms.Button
    Friend WithEvents Slot7 As System.Windows.Forms.Button
    Friend WithEvents Slot6 As System.Windows.Forms.Button
    Friend WithEvents Slot5 As System.Windows.Forms.Button
    Friend WithEvents Slot4 As System.Windows.Forms.Button
    Friend WithEvents Slot3 As System.Windows.Forms.Button
    Friend WithEvents Slot2 As System.Windows.Forms.Button
    Friend WithEvents Slot1 As System.Windows.Forms.Button
    Friend WithEvents PetMakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PetBox As System.Windows.Forms.GroupBox
    Friend WithEvents PetName As System.Windows.Forms.TextBox
    Friend WithEvents yourpetnamelbl As System.Windows.Forms.Label
    Friend WithEvents PetTypelbl As System.Windows.Forms.Label
    Friend WithEvents PetType As BaseTools.AutoCompleteCombo
    Friend WithEvents Mypet As ListViewEx.ListViewEx
    Friend WithEvents Attribute As System.Windows.Forms.ColumnHeader
    Friend WithEvents MinValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents YourValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents OKpet As System.Windows.Forms.Button
    Friend WithEvents PetRemove As System.Windows.Forms.Button
    Friend WithEvents tb As System.Windows.Forms.TextBox
    Friend WithEvents CancelPet As System.Windows.Forms.Button
    Friend WithEvents SkillTableLbl As System.Windows.Forms.Label
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ShieldItem As System.Windows.Forms.Button
    Friend WithEvents WeaponItem As System.Windows.Forms.Button
    Friend WithEvents ShieldLbl As System.Windows.Forms.Label
    Friend WithEvents WeaponLbl As System.Windows.Forms.Label
    Friend WithEvents Cp2 As System.Windows.Forms.ColumnHeader

End Class
