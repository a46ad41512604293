Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.EditContext = New System.Windows.Forms.ContextMenu
        Me.miUndo = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miCut = New System.Windows.Forms.MenuItem
        Me.miCopy = New System.Windows.Forms.MenuItem
        Me.miPaste = New System.Windows.Forms.MenuItem
        Me.miDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miSelectAll = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkImmune = New System.Windows.Forms.LinkLabel
        Me.LinkAppt = New System.Windows.Forms.LinkLabel
        Me.LinkSpecial = New System.Windows.Forms.LinkLabel
        Me.LinkWelcome = New System.Windows.Forms.LinkLabel
        Me.LinkDiet = New System.Windows.Forms.LinkLabel
        Me.LinkRecommend = New System.Windows.Forms.LinkLabel
        Me.LinkUser = New System.Windows.Forms.LinkLabel
        Me.LinkPrint = New System.Windows.Forms.LinkLabel
        Me.LinkNotes = New System.Windows.Forms.LinkLabel
        Me.LinkHelp = New System.Windows.Forms.LinkLabel
        Me.LinkOptions = New System.Windows.Forms.LinkLabel
        Me.LinkResearch = New System.Windows.Forms.LinkLabel
        Me.LinkChart = New System.Windows.Forms.LinkLabel
        Me.LinkEye = New System.Windows.Forms.LinkLabel
        Me.LinkSupp = New System.Windows.Forms.LinkLabel
        Me.LinkPrescriptions = New System.Windows.Forms.LinkLabel
        Me.LinkGalsaLia = New System.Windows.Forms.LinkLabel
        Me.LinkHistory = New System.Windows.Forms.LinkLabel
        Me.LinkDoctor = New System.Windows.Forms.LinkLabel
        Me.LinkInsurance = New System.Windows.Forms.LinkLabel
        Me.LinkName = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlName = New System.Windows.Forms.Panel
        Me.Button5 = New System.Windows.Forms.Button
        Me.btnSavePersonal = New System.Windows.Forms.Button
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtHairColor = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtWeight = New System.Windows.Forms.TextBox
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.txtRace = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.btnScanPhoto = New System.Windows.Forms.Button
        Me.cbDrinker = New System.Windows.Forms.ComboBox
        Me.cbSmoker = New System.Windows.Forms.ComboBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.btnNoPhoto = New System.Windows.Forms.Button
        Me.btnBrowsePhoto = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.pbPhoto = New System.Windows.Forms.PictureBox
        Me.chkDonor = New System.Windows.Forms.CheckBox
        Me.txtBloodType = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.LabelAge = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbGender = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.dtBirthDate = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtMiddleName = New System.Windows.Forms.TextBox
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPhone2 = New System.Windows.Forms.TextBox
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtPhone1 = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtERel4 = New System.Windows.Forms.TextBox
        Me.txtEPhone4 = New System.Windows.Forms.TextBox
        Me.txtEContact4 = New System.Windows.Forms.TextBox
        Me.txtERel3 = New System.Windows.Forms.TextBox
        Me.txtEPhone3 = New System.Windows.Forms.TextBox
        Me.txtEContact3 = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.txtERel2 = New System.Windows.Forms.TextBox
        Me.txtEPhone2 = New System.Windows.Forms.TextBox
        Me.txtEContact2 = New System.Windows.Forms.TextBox
        Me.txtERel1 = New System.Windows.Forms.TextBox
        Me.txtEPhone1 = New System.Windows.Forms.TextBox
        Me.txtEContact1 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.HighlightContext = New System.Windows.Forms.ContextMenu
        Me.HLYellow = New System.Windows.Forms.MenuItem
        Me.HLGreen = New System.Windows.Forms.MenuItem
        Me.HLPink = New System.Windows.Forms.MenuItem
        Me.HLBlue = New System.Windows.Forms.MenuItem
        Me.HLNone = New System.Windows.Forms.MenuItem
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlInsurance = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnSaveInsurance = New System.Windows.Forms.Button
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rtfInsurance = New KeyotiRichTextBoxEx
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbFont = New System.Windows.Forms.ToolBarButton
        Me.tbSep1 = New System.Windows.Forms.ToolBarButton
        Me.tbCut = New System.Windows.Forms.ToolBarButton
        Me.tbCopy = New System.Windows.Forms.ToolBarButton
        Me.tbPaste = New System.Windows.Forms.ToolBarButton
        Me.tbSep3 = New System.Windows.Forms.ToolBarButton
        Me.tbBold = New System.Windows.Forms.ToolBarButton
        Me.tbItalic = New System.Windows.Forms.ToolBarButton
        Me.tbUnderline = New System.Windows.Forms.ToolBarButton
        Me.tbSep2 = New System.Windows.Forms.ToolBarButton
        Me.tbLeft = New System.Windows.Forms.ToolBarButton
        Me.tbCenter = New System.Windows.Forms.ToolBarButton
        Me.tbRight = New System.Windows.Forms.ToolBarButton
        Me.tbSep4 = New System.Windows.Forms.ToolBarButton
        Me.tbBulletList = New System.Windows.Forms.ToolBarButton
        Me.tbHighlight = New System.Windows.Forms.ToolBarButton
        Me.tbHRule = New System.Windows.Forms.ToolBarButton
        Me.tbSpell = New System.Windows.Forms.ToolBarButton
        Me.FontPicker = New System.Windows.Forms.FontDialog
        Me.pnlDoctor = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lbDoctorList = New System.Windows.Forms.ListBox
        Me.cbDocType = New System.Windows.Forms.ComboBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.txtCredentials = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.txtDocMName = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.cbDoctorTitle = New System.Windows.Forms.ComboBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.btnRemoveDoctor = New System.Windows.Forms.Button
        Me.btnAddDoctor = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.rtfDocNotes = New KeyotiRichTextBoxEx
        Me.ToolBar5 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton52 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton53 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton54 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton55 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton56 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton57 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton58 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton59 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton60 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton61 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton62 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton63 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton64 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton65 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton66 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton67 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton68 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton126 = New System.Windows.Forms.ToolBarButton
        Me.txtDocPractice = New System.Windows.Forms.TextBox
        Me.txtDocAddress = New System.Windows.Forms.TextBox
        Me.txtDocWorkPhone = New System.Windows.Forms.TextBox
        Me.txtDocLName = New System.Windows.Forms.TextBox
        Me.txtDocFName = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.pnlHistory = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.btnEditAllergy = New System.Windows.Forms.Button
        Me.lbAllergies = New System.Windows.Forms.ListBox
        Me.btnRemoveAllergy = New System.Windows.Forms.Button
        Me.btnAddAllergy = New System.Windows.Forms.Button
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.btnEditCondition = New System.Windows.Forms.Button
        Me.btnAddCondition = New System.Windows.Forms.Button
        Me.btnRemoveCondition = New System.Windows.Forms.Button
        Me.lbConditions = New System.Windows.Forms.ListBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.rtfHistory = New KeyotiRichTextBoxEx
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton121 = New System.Windows.Forms.ToolBarButton
        Me.pnlGalsaLia = New System.Windows.Forms.Panel
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button43 = New System.Windows.Forms.Button
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Button53 = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.cbSymptoms = New System.Windows.Forms.ComboBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.rtfGalsaLia = New KeyotiRichTextBoxEx
        Me.ToolBar6 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton69 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton70 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton71 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton72 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton73 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton74 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton75 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton76 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton77 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton78 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton79 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton80 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton81 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton82 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton83 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton84 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton85 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton122 = New System.Windows.Forms.ToolBarButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.pnlPrescriptions = New System.Windows.Forms.Panel
        Me.Button13 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtSideEffects = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.txtDocPhone = New System.Windows.Forms.TextBox
        Me.udUnit = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.chkCurrent = New System.Windows.Forms.CheckBox
        Me.lbPrescriptions = New System.Windows.Forms.ListBox
        Me.txtPrescAmount = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDirections = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtPrescNo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDocName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPrescName = New System.Windows.Forms.TextBox
        Me.btnRemovePrescription = New System.Windows.Forms.Button
        Me.btnNewPrescription = New System.Windows.Forms.Button
        Me.btnSavePrescription = New System.Windows.Forms.Button
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.pnlSupplements = New System.Windows.Forms.Panel
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button46 = New System.Windows.Forms.Button
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.chkSuppCurrent = New System.Windows.Forms.CheckBox
        Me.txtSuppDosage = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtSuppDir = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.udSuppFreq = New System.Windows.Forms.NumericUpDown
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtSuppName = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.lbSupplements = New System.Windows.Forms.ListBox
        Me.pnlEye = New System.Windows.Forms.Panel
        Me.Button15 = New System.Windows.Forms.Button
        Me.btnSaveEyeExams = New System.Windows.Forms.Button
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.btnRenameEyeExam = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.cbEyeExamDate = New System.Windows.Forms.ComboBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.rtfEye = New KeyotiRichTextBoxEx
        Me.ToolBar7 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton86 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton87 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton88 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton89 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton90 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton91 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton92 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton93 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton94 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton95 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton96 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton97 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton98 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton99 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton100 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton101 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton102 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton124 = New System.Windows.Forms.ToolBarButton
        Me.btnRemoveEyeExam = New System.Windows.Forms.Button
        Me.btnNewEyeExam = New System.Windows.Forms.Button
        Me.pnlChart = New System.Windows.Forms.Panel
        Me.grpBPressure = New System.Windows.Forms.GroupBox
        Me.btnPrintBPressure = New System.Windows.Forms.Button
        Me.btnEditBPressure = New System.Windows.Forms.Button
        Me.btnRemoveBPressure = New System.Windows.Forms.Button
        Me.btnAddBPressure = New System.Windows.Forms.Button
        Me.btnViewBPressure = New System.Windows.Forms.Button
        Me.lvBPressure = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.grpFatigue = New System.Windows.Forms.GroupBox
        Me.lvFatigue = New System.Windows.Forms.ListView
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.btnViewFatigue = New System.Windows.Forms.Button
        Me.btnEditFatigue = New System.Windows.Forms.Button
        Me.btnRemoveFatigue = New System.Windows.Forms.Button
        Me.btnAddFatigue = New System.Windows.Forms.Button
        Me.grpPainLevel = New System.Windows.Forms.GroupBox
        Me.btnPrintPainData = New System.Windows.Forms.Button
        Me.btnEditPainTopic = New System.Windows.Forms.Button
        Me.btnRemovePainTopic = New System.Windows.Forms.Button
        Me.btnAddPainTopic = New System.Windows.Forms.Button
        Me.cbPainTopic = New System.Windows.Forms.ComboBox
        Me.lvPainLevel = New System.Windows.Forms.ListView
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.btnViewPainChart = New System.Windows.Forms.Button
        Me.btnEditPain = New System.Windows.Forms.Button
        Me.btnRemovePain = New System.Windows.Forms.Button
        Me.btnAddPain = New System.Windows.Forms.Button
        Me.grpEstrogen = New System.Windows.Forms.GroupBox
        Me.btnEditEstrogen = New System.Windows.Forms.Button
        Me.btnRemoveEstrogen = New System.Windows.Forms.Button
        Me.btnAddEstrogen = New System.Windows.Forms.Button
        Me.lvEstrogen = New System.Windows.Forms.ListView
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.btnViewEstrogen = New System.Windows.Forms.Button
        Me.grpInfantWeight = New System.Windows.Forms.GroupBox
        Me.btnEditInfantWeight = New System.Windows.Forms.Button
        Me.btnRemoveInfantWeight = New System.Windows.Forms.Button
        Me.btnAddInfantWeight = New System.Windows.Forms.Button
        Me.lvInfantWeight = New System.Windows.Forms.ListView
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.btnViewInfantWeight = New System.Windows.Forms.Button
        Me.grpInfantLength = New System.Windows.Forms.GroupBox
        Me.btnEditInfantLength = New System.Windows.Forms.Button
        Me.btnRemoveInfantLength = New System.Windows.Forms.Button
        Me.btnAddInfantLength = New System.Windows.Forms.Button
        Me.lvInfantLength = New System.Windows.Forms.ListView
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.btnViewInfantLength = New System.Windows.Forms.Button
        Me.grpHeight = New System.Windows.Forms.GroupBox
        Me.btnEditHeight = New System.Windows.Forms.Button
        Me.btnRemoveHeight = New System.Windows.Forms.Button
        Me.btnAddHeight = New System.Windows.Forms.Button
        Me.lvHeight = New System.Windows.Forms.ListView
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.btnViewHeight = New System.Windows.Forms.Button
        Me.grpWeight = New System.Windows.Forms.GroupBox
        Me.btnEditWeightItem = New System.Windows.Forms.Button
        Me.btnRemoveWeightItem = New System.Windows.Forms.Button
        Me.btnAddWeightItem = New System.Windows.Forms.Button
        Me.lvWeight = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.btnViewWeightChart = New System.Windows.Forms.Button
        Me.grpSodium = New System.Windows.Forms.GroupBox
        Me.btnViewSodium = New System.Windows.Forms.Button
        Me.chkSodiumTimes = New System.Windows.Forms.CheckBox
        Me.lblTotalSodium = New System.Windows.Forms.Label
        Me.btnRemoveSodium = New System.Windows.Forms.Button
        Me.btnEditSodium = New System.Windows.Forms.Button
        Me.btnAddSodium = New System.Windows.Forms.Button
        Me.lvSodium = New System.Windows.Forms.ListView
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.dtpSodium = New System.Windows.Forms.DateTimePicker
        Me.Label110 = New System.Windows.Forms.Label
        Me.grpBGlucose = New System.Windows.Forms.GroupBox
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.lvBGlucose = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.grpSteps = New System.Windows.Forms.GroupBox
        Me.btnCalcAvgSteps = New System.Windows.Forms.Button
        Me.lblAvgSteps = New System.Windows.Forms.Label
        Me.dtAvgStepsEnd = New System.Windows.Forms.DateTimePicker
        Me.dtAvgStepsStart = New System.Windows.Forms.DateTimePicker
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.lvSteps = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.Button57 = New System.Windows.Forms.Button
        Me.Button50 = New System.Windows.Forms.Button
        Me.Button55 = New System.Windows.Forms.Button
        Me.Button56 = New System.Windows.Forms.Button
        Me.grpCholesterol = New System.Windows.Forms.GroupBox
        Me.btnEditCholesterol = New System.Windows.Forms.Button
        Me.btnRemoveCholesterol = New System.Windows.Forms.Button
        Me.btnAddCholesterol = New System.Windows.Forms.Button
        Me.btnViewCholesterol = New System.Windows.Forms.Button
        Me.lvCholesterol = New System.Windows.Forms.ListView
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.grpSleep = New System.Windows.Forms.GroupBox
        Me.btnEditSleep = New System.Windows.Forms.Button
        Me.btnRemoveSleep = New System.Windows.Forms.Button
        Me.btnAddSleep = New System.Windows.Forms.Button
        Me.lvSleep = New System.Windows.Forms.ListView
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.btnViewSleep = New System.Windows.Forms.Button
        Me.grpFever = New System.Windows.Forms.GroupBox
        Me.btnEditFever = New System.Windows.Forms.Button
        Me.btnRemoveFever = New System.Windows.Forms.Button
        Me.btnAddFever = New System.Windows.Forms.Button
        Me.lvFever = New System.Windows.Forms.ListView
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.btnViewFever = New System.Windows.Forms.Button
        Me.grpPeriod = New System.Windows.Forms.GroupBox
        Me.btnEditPeriod = New System.Windows.Forms.Button
        Me.btnRemovePeriod = New System.Windows.Forms.Button
        Me.btnAddPeriod = New System.Windows.Forms.Button
        Me.lvPeriod = New System.Windows.Forms.ListView
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.btnPrintPeriod = New System.Windows.Forms.Button
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.cbSelectChart2 = New System.Windows.Forms.ComboBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.cbSelectChart1 = New System.Windows.Forms.ComboBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.cbSelectChart = New System.Windows.Forms.ComboBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.pnlResearch = New System.Windows.Forms.Panel
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button48 = New System.Windows.Forms.Button
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.btnRemoveTopic = New System.Windows.Forms.Button
        Me.btnRenameTopic = New System.Windows.Forms.Button
        Me.btnNewTopic = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rtfResearch = New KeyotiRichTextBoxEx
        Me.ToolBar3 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton18 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton19 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton20 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton21 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton22 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton23 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton24 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton25 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton26 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton27 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton28 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton29 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton30 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton31 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton32 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton33 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton34 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton125 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton127 = New System.Windows.Forms.ToolBarButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbResearchTitle = New System.Windows.Forms.ComboBox
        Me.pnlOptions = New System.Windows.Forms.Panel
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.cbColorScheme = New System.Windows.Forms.ComboBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.cbPrinterFontSize = New System.Windows.Forms.ComboBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.cbPrinterFont = New System.Windows.Forms.ComboBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.cbDefaultFontSize = New System.Windows.Forms.ComboBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.cbDefaultFont = New System.Windows.Forms.ComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.btnRestoreNow = New System.Windows.Forms.Button
        Me.btnRestoreBrowse = New System.Windows.Forms.Button
        Me.txtRestore = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.btnBackupNow = New System.Windows.Forms.Button
        Me.btnBackupBrowse = New System.Windows.Forms.Button
        Me.txtBackup = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.chkBackupExit = New System.Windows.Forms.CheckBox
        Me.Button51 = New System.Windows.Forms.Button
        Me.pnlHelp = New System.Windows.Forms.Panel
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.grpOrder = New System.Windows.Forms.GroupBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label17 = New System.Windows.Forms.Label
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.LinkRegistration = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.pnlContacts = New System.Windows.Forms.Panel
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.rtfContacts = New KeyotiRichTextBoxEx
        Me.ToolBar8 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton103 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton104 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton105 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton106 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton107 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton108 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton109 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton110 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton111 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton112 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton113 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton114 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton115 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton116 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton117 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton118 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton119 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton120 = New System.Windows.Forms.ToolBarButton
        Me.Button41 = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.pnlSignin = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblRegistrationName = New System.Windows.Forms.Label
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.pbDeleteUser = New System.Windows.Forms.PictureBox
        Me.btnScanPhotoSignin = New System.Windows.Forms.Button
        Me.cbUserName = New System.Windows.Forms.ComboBox
        Me.btnSelectPhotoSignin = New System.Windows.Forms.Button
        Me.pbSignin = New System.Windows.Forms.PictureBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lbEditor = New System.Windows.Forms.TextBox
        Me.pnlPrint = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.dtApptEnd = New System.Windows.Forms.DateTimePicker
        Me.dtApptStart = New System.Windows.Forms.DateTimePicker
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.chkPrnAppointments = New System.Windows.Forms.CheckBox
        Me.chkPrnImages = New System.Windows.Forms.CheckBox
        Me.chkPrnImmune = New System.Windows.Forms.CheckBox
        Me.dtReleaseEnd = New System.Windows.Forms.DateTimePicker
        Me.dtReleaseStart = New System.Windows.Forms.DateTimePicker
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.dtpCalPrintEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpCalPrintStart = New System.Windows.Forms.DateTimePicker
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.rbDetails = New System.Windows.Forms.RadioButton
        Me.rbTotals = New System.Windows.Forms.RadioButton
        Me.chkPrnRelease = New System.Windows.Forms.CheckBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.chkPrnCalories = New System.Windows.Forms.CheckBox
        Me.rtfPrinter = New RichTextBoxEx
        Me.btnPrintNow = New System.Windows.Forms.Button
        Me.chkPrnRecommend = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.chkPrnResearch = New System.Windows.Forms.CheckBox
        Me.chkPrnEyeExam = New System.Windows.Forms.CheckBox
        Me.chkPrnSupplements = New System.Windows.Forms.CheckBox
        Me.chkPrnPrescriptions = New System.Windows.Forms.CheckBox
        Me.chkPrnGalsaLia = New System.Windows.Forms.CheckBox
        Me.chkPrnHistory = New System.Windows.Forms.CheckBox
        Me.chkPrnContacts = New System.Windows.Forms.CheckBox
        Me.chkPrnDoctor = New System.Windows.Forms.CheckBox
        Me.chkPrnInsurance = New System.Windows.Forms.CheckBox
        Me.chkPrnPersonal = New System.Windows.Forms.CheckBox
        Me.pnlRecommend = New System.Windows.Forms.Panel
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button44 = New System.Windows.Forms.Button
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.btnRenameRecommend = New System.Windows.Forms.Button
        Me.Label64 = New System.Windows.Forms.Label
        Me.cbRecommendDate = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rtfRecommend = New KeyotiRichTextBoxEx
        Me.ToolBar4 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton35 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton36 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton37 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton38 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton39 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton40 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton41 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton42 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton43 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton44 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton45 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton46 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton47 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton48 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton49 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton50 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton51 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton123 = New System.Windows.Forms.ToolBarButton
        Me.btnRemoveRecommend = New System.Windows.Forms.Button
        Me.btnNewRecommend = New System.Windows.Forms.Button
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Speller = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.fldBrowse = New System.Windows.Forms.FolderBrowserDialog
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.pnlDiet = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.lblAvgCalories = New System.Windows.Forms.Label
        Me.dtAvgEnd = New System.Windows.Forms.DateTimePicker
        Me.dtAvgStart = New System.Windows.Forms.DateTimePicker
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Button49 = New System.Windows.Forms.Button
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Button18 = New System.Windows.Forms.Button
        Me.btnPrintToday = New System.Windows.Forms.Button
        Me.btnViewDietChart = New System.Windows.Forms.Button
        Me.chkShowDateTime = New System.Windows.Forms.CheckBox
        Me.lblCalories = New System.Windows.Forms.Label
        Me.btnRemoveFoodItem = New System.Windows.Forms.Button
        Me.btnEditFoodItem = New System.Windows.Forms.Button
        Me.btnAddFoodItem = New System.Windows.Forms.Button
        Me.lvCalories = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.dtDiet = New System.Windows.Forms.DateTimePicker
        Me.Label68 = New System.Windows.Forms.Label
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.pnlWelcome = New System.Windows.Forms.Panel
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.rtfWelcome = New RichTextBoxEx
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.pnlSpecial = New System.Windows.Forms.Panel
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.PrintMenstrual = New System.Drawing.Printing.PrintDocument
        Me.PrintTodayDoc = New System.Drawing.Printing.PrintDocument
        Me.Label114 = New System.Windows.Forms.Label
        Me.ttMessage = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.pnlAppointments = New System.Windows.Forms.Panel
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.btnPrintAppts = New System.Windows.Forms.Button
        Me.btnRemoveAppt = New System.Windows.Forms.Button
        Me.btnEditAppt = New System.Windows.Forms.Button
        Me.btnAddAppt = New System.Windows.Forms.Button
        Me.dtApptTo = New System.Windows.Forms.DateTimePicker
        Me.Label117 = New System.Windows.Forms.Label
        Me.dtApptFrom = New System.Windows.Forms.DateTimePicker
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.lvAppointments = New System.Windows.Forms.ListView
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.pnlImmune = New System.Windows.Forms.Panel
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.btnRemoveImmunization = New System.Windows.Forms.Button
        Me.btnEditImmunization = New System.Windows.Forms.Button
        Me.btnAddImmunization = New System.Windows.Forms.Button
        Me.lvImmune = New System.Windows.Forms.ListView
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.rtfImmune = New KeyotiRichTextBoxEx
        Me.ToolBar9 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton128 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton129 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton130 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton131 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton132 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton133 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton134 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton135 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton136 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton137 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton138 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton139 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton140 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton141 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton142 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton143 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton144 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton145 = New System.Windows.Forms.ToolBarButton
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlName.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.pnlInsurance.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.pnlDoctor.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlHistory.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.pnlGalsaLia.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlPrescriptions.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.udUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSupplements.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.udSuppFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEye.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlChart.SuspendLayout()
        Me.grpBPressure.SuspendLayout()
        Me.grpFatigue.SuspendLayout()
        Me.grpPainLevel.SuspendLayout()
        Me.grpEstrogen.SuspendLayout()
        Me.grpInfantWeight.SuspendLayout()
        Me.grpInfantLength.SuspendLayout()
        Me.grpHeight.SuspendLayout()
        Me.grpWeight.SuspendLayout()
        Me.grpSodium.SuspendLayout()
        Me.grpBGlucose.SuspendLayout()
        Me.grpSteps.SuspendLayout()
        Me.grpCholesterol.SuspendLayout()
        Me.grpSleep.SuspendLayout()
        Me.grpFever.SuspendLayout()
        Me.grpPeriod.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlResearch.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.pnlHelp.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOrder.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.pnlContacts.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSignin.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pbDeleteUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSignin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrint.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        Me.pnlRecommend.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDiet.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWelcome.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSpecial.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAppointments.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImmune.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EditContext
        '
        Me.EditContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miUndo, Me.MenuItem2, Me.miCut, Me.miCopy, Me.miPaste, Me.miDelete, Me.MenuItem7, Me.miSelectAll})
        '
        'miUndo
        '
        Me.miUndo.Enabled = False
        Me.miUndo.Index = 0
        Me.miUndo.Text = "Undo"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'miCut
        '
        Me.miCut.Enabled = False
        Me.miCut.Index = 2
        Me.miCut.Text = "Cut"
        '
        'miCopy
        '
        Me.miCopy.Enabled = False
        Me.miCopy.Index = 3
        Me.miCopy.Text = "Copy"
        '
        'miPaste
        '
        Me.miPaste.Enabled = False
        Me.miPaste.Index = 4
        Me.miPaste.Text = "Paste"
        '
        'miDelete
        '
        Me.miDelete.Enabled = False
        Me.miDelete.Index = 5
        Me.miDelete.Text = "Delete"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'miSelectAll
        '
        Me.miSelectAll.Enabled = False
        Me.miSelectAll.Index = 7
        Me.miSelectAll.Text = "Select All"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.LinkImmune)
        Me.Panel1.Controls.Add(Me.LinkAppt)
        Me.Panel1.Controls.Add(Me.LinkSpecial)
        Me.Panel1.Controls.Add(Me.LinkWelcome)
        Me.Panel1.Controls.Add(Me.LinkDiet)
        Me.Panel1.Controls.Add(Me.LinkRecommend)
        Me.Panel1.Controls.Add(Me.LinkUser)
        Me.Panel1.Controls.Add(Me.LinkPrint)
        Me.Panel1.Controls.Add(Me.LinkNotes)
        Me.Panel1.Controls.Add(Me.LinkHelp)
        Me.Panel1.Controls.Add(Me.LinkOptions)
        Me.Panel1.Controls.Add(Me.LinkResearch)
        Me.Panel1.Controls.Add(Me.LinkChart)
        Me.Panel1.Controls.Add(Me.LinkEye)
        Me.Panel1.Controls.Add(Me.LinkSupp)
        Me.Panel1.Controls.Add(Me.LinkPrescriptions)
        Me.Panel1.Controls.Add(Me.LinkGalsaLia)
        Me.Panel1.Controls.Add(Me.LinkHistory)
        Me.Panel1.Controls.Add(Me.LinkDoctor)
        Me.Panel1.Controls.Add(Me.LinkInsurance)
        Me.Panel1.Controls.Add(Me.LinkName)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 558)
        Me.Panel1.TabIndex = 0
        '
        'LinkImmune
        '
        Me.LinkImmune.BackColor = System.Drawing.Color.Beige
        Me.LinkImmune.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkImmune.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkImmune.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkImmune.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkImmune.Location = New System.Drawing.Point(46, 407)
        Me.LinkImmune.Name = "LinkImmune"
        Me.LinkImmune.Size = New System.Drawing.Size(144, 16)
        Me.LinkImmune.TabIndex = 21
        Me.LinkImmune.TabStop = True
        Me.LinkImmune.Text = "Immunization Records"
        Me.LinkImmune.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkAppt
        '
        Me.LinkAppt.BackColor = System.Drawing.Color.Beige
        Me.LinkAppt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkAppt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAppt.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkAppt.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkAppt.Location = New System.Drawing.Point(46, 119)
        Me.LinkAppt.Name = "LinkAppt"
        Me.LinkAppt.Size = New System.Drawing.Size(144, 16)
        Me.LinkAppt.TabIndex = 20
        Me.LinkAppt.TabStop = True
        Me.LinkAppt.Text = "Appointments"
        Me.LinkAppt.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkSpecial
        '
        Me.LinkSpecial.BackColor = System.Drawing.Color.Beige
        Me.LinkSpecial.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkSpecial.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkSpecial.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkSpecial.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkSpecial.Location = New System.Drawing.Point(46, 652)
        Me.LinkSpecial.Name = "LinkSpecial"
        Me.LinkSpecial.Size = New System.Drawing.Size(144, 16)
        Me.LinkSpecial.TabIndex = 19
        Me.LinkSpecial.TabStop = True
        Me.LinkSpecial.Text = "Free Book"
        Me.LinkSpecial.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkWelcome
        '
        Me.LinkWelcome.BackColor = System.Drawing.Color.Beige
        Me.LinkWelcome.Enabled = False
        Me.LinkWelcome.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkWelcome.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkWelcome.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkWelcome.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkWelcome.Location = New System.Drawing.Point(46, 677)
        Me.LinkWelcome.Name = "LinkWelcome"
        Me.LinkWelcome.Size = New System.Drawing.Size(144, 16)
        Me.LinkWelcome.TabIndex = 18
        Me.LinkWelcome.TabStop = True
        Me.LinkWelcome.Text = "Welcome"
        Me.LinkWelcome.Visible = False
        Me.LinkWelcome.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkDiet
        '
        Me.LinkDiet.BackColor = System.Drawing.Color.Beige
        Me.LinkDiet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkDiet.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkDiet.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDiet.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkDiet.Location = New System.Drawing.Point(46, 191)
        Me.LinkDiet.Name = "LinkDiet"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
    End Sub

End Class
