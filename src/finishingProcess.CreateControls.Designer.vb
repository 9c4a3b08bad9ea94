Partial Class finishingProcess
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents prnt_detail As System.Windows.Forms.RadioButton
    Friend WithEvents prnt_smry As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btncloseEdit As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It creates the controls; InitializeComponentPart2 to Part5 go on setting them up.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.ComboBox19 = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.chkqntws = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkcutsz = New System.Windows.Forms.CheckBox()
        Me.chkqlt = New System.Windows.Forms.CheckBox()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.ColumnHeader82 = New System.Windows.Forms.ColumnHeader()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.ColumnHeader83 = New System.Windows.Forms.ColumnHeader()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.cmbodrno = New System.Windows.Forms.ComboBox()
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.cmbfntyp = New System.Windows.Forms.ComboBox()
        Me.rbRunningEdit = New System.Windows.Forms.RadioButton()
        Me.rbWholeEdit = New System.Windows.Forms.RadioButton()
        Me.lbName2Edit = New System.Windows.Forms.Label()
        Me.lbName1Edit = New System.Windows.Forms.Label()
        Me.lbNameEdit = New System.Windows.Forms.Label()
        Me.cmbFinEdit = New System.Windows.Forms.ComboBox()
        Me.rdate = New System.Windows.Forms.DateTimePicker()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.recdate = New System.Windows.Forms.DateTimePicker()
        Me.cmblenopt = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSortRec = New System.Windows.Forms.ComboBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnMoveTo = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.listMainRec = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.listUpdate = New System.Windows.Forms.ListView()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtUpdate = New System.Windows.Forms.TextBox()
        Me.datUpdate = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.panelSendToRec = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rbTempRec = New System.Windows.Forms.RadioButton()
        Me.rbFinRec = New System.Windows.Forms.RadioButton()
        Me.PanelMoveTo = New System.Windows.Forms.Panel()
        Me.btnClose2 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbMoveTo = New System.Windows.Forms.ComboBox()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.panelEdit = New System.Windows.Forms.Panel()
        Me.listEdit = New System.Windows.Forms.ListView()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtremarksEdit = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkHeightEdit = New System.Windows.Forms.CheckBox()
        Me.txtRate2Edit = New System.Windows.Forms.TextBox()
        Me.txtlen2Edit = New System.Windows.Forms.TextBox()
        Me.chklenEdit = New System.Windows.Forms.CheckBox()
        Me.txtRate1Edit = New System.Windows.Forms.TextBox()
        Me.txtlen1Edit = New System.Windows.Forms.TextBox()
        Me.lbrateEdit = New System.Windows.Forms.Label()
        Me.lblenEdit = New System.Windows.Forms.Label()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Datto = New System.Windows.Forms.DateTimePicker()
        Me.Datfrom = New System.Windows.Forms.DateTimePicker()
        Me.rbSquireEdit = New System.Windows.Forms.RadioButton()
        Me.datIsuEdit = New System.Windows.Forms.DateTimePicker()
        Me.datdueEdit = New System.Windows.Forms.DateTimePicker()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbTempStock = New System.Windows.Forms.RadioButton()
        Me.rbFinishedStock = New System.Windows.Forms.RadioButton()
        Me.rbRawStock = New System.Windows.Forms.RadioButton()
        Me.lishMain = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.datDue = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lbBranchRec = New System.Windows.Forms.Label()
        Me.lbAddRec = New System.Windows.Forms.Label()
        Me.lbNameRec = New System.Windows.Forms.Label()
        Me.cmbFinRec = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.listFinRec = New System.Windows.Forms.ListView()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.grbLengthRec = New System.Windows.Forms.GroupBox()
        Me.grbSub = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkHeightRec = New System.Windows.Forms.CheckBox()
        Me.txtRate2Rec = New System.Windows.Forms.TextBox()
        Me.txtlen2Rec = New System.Windows.Forms.TextBox()
        Me.chkLengthRec = New System.Windows.Forms.CheckBox()
        Me.txtRate1Rec = New System.Windows.Forms.TextBox()
        Me.txtlen1Rec = New System.Windows.Forms.TextBox()
        Me.lbRateRec = New System.Windows.Forms.Label()
        Me.lblenRec = New System.Windows.Forms.Label()
        Me.rbrecRunning = New System.Windows.Forms.RadioButton()
        Me.rbrecSquire = New System.Windows.Forms.RadioButton()
        Me.rbrecWhole = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.grbIssueRec = New System.Windows.Forms.GroupBox()
        Me.datRecDue = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnRecIssue = New System.Windows.Forms.Button()
        Me.txtChallanRec = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.datIssuRec = New System.Windows.Forms.DateTimePicker()
        Me.listIssuRec = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtchal = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Checkbox1 = New System.Windows.Forms.RadioButton()
        Me.stndsiz = New System.Windows.Forms.RadioButton()
        Me.ColumnHeader79 = New System.Windows.Forms.ColumnHeader()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.FinsgRat = New System.Windows.Forms.RadioButton()
        Me.FinsrRat = New System.Windows.Forms.RadioButton()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.cbChallanNo = New System.Windows.Forms.ComboBox()
        Me.cbFinisherId = New System.Windows.Forms.ComboBox()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cbFinishgType = New System.Windows.Forms.ComboBox()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ColumnHeader80 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader81 = New System.Windows.Forms.ColumnHeader()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Txtarea = New System.Windows.Forms.TextBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.cmbOrderSheetNo = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.listFin = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gbFinId = New System.Windows.Forms.GroupBox()
        Me.cmbFinId = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbLength = New System.Windows.Forms.GroupBox()
        Me.lbContact = New System.Windows.Forms.Label()
        Me.lbBranch = New System.Windows.Forms.Label()
        Me.lbName = New System.Windows.Forms.Label()
        Me.rbSqr = New System.Windows.Forms.RadioButton()
        Me.rbkhap = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbLenSub = New System.Windows.Forms.GroupBox()
        Me.rbRunning = New System.Windows.Forms.RadioButton()
        Me.ChkHeight = New System.Windows.Forms.CheckBox()
        Me.txtRate2 = New System.Windows.Forms.TextBox()
        Me.txtLen2 = New System.Windows.Forms.TextBox()
        Me.chkLen = New System.Windows.Forms.CheckBox()
        Me.txtRate1 = New System.Windows.Forms.TextBox()
        Me.txtLen1 = New System.Windows.Forms.TextBox()
        Me.lbRate = New System.Windows.Forms.Label()
        Me.gbIssue = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.listIssue = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.btnIssue = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnSendToStock = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnSort = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.sb = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnCreateNew = New System.Windows.Forms.Button()
        Me.btnFinisherList = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelSendTo = New System.Windows.Forms.Panel()
        Me.btnClose1 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.prnt_detail = New System.Windows.Forms.RadioButton()
        Me.prnt_smry = New System.Windows.Forms.RadioButton()
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader63 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader67 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader72 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader73 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader74 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader75 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader76 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader77 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader78 = New System.Windows.Forms.ColumnHeader()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btncloseEdit = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.panelSendToRec.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.panelEdit.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanelMoveTo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grbIssueRec.SuspendLayout()
        Me.grbSub.SuspendLayout()
        Me.grbLengthRec.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.PanelSendTo.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIssue.SuspendLayout()
        Me.gbLenSub.SuspendLayout()
        Me.gbLength.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.gbFinId.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 43)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1567, 927)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DimGray
        Me.TabPage2.Controls.Add(Me.panelSendToRec)
        Me.TabPage2.Controls.Add(Me.panelEdit)
        Me.TabPage2.Controls.Add(Me.Panel12)
        Me.TabPage2.Controls.Add(Me.PanelMoveTo)
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Controls.Add(Me.listMainRec)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1559, 898)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Recieve"
        '
        'panelSendToRec
        '
        Me.panelSendToRec.BackColor = System.Drawing.Color.DarkGray
        Me.panelSendToRec.Controls.Add(Me.rdate)
        Me.panelSendToRec.Controls.Add(Me.Button9)
        Me.panelSendToRec.Controls.Add(Me.Button10)
        Me.panelSendToRec.Controls.Add(Me.GroupBox8)
        Me.panelSendToRec.Location = New System.Drawing.Point(544, 330)
        Me.panelSendToRec.Name = "panelSendToRec"
        Me.panelSendToRec.Size = New System.Drawing.Size(267, 230)
        Me.panelSendToRec.Visible = False
        Me.rdate.CustomFormat = "dd/MM/yyyy"
        Me.rdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.rdate.Location = New System.Drawing.Point(23, 22)
        Me.rdate.Size = New System.Drawing.Size(221, 22)
        Me.Button10.Location = New System.Drawing.Point(77, 185)
        Me.Button10.Size = New System.Drawing.Size(81, 28)
        Me.Button10.Text = "Sen&d"
        Me.Button9.Location = New System.Drawing.Point(163, 185)
        Me.Button9.Size = New System.Drawing.Size(81, 28)
        Me.Button9.Text = "C&lose"
        Me.GroupBox8.Controls.Add(Me.rbFinRec)
        Me.GroupBox8.Controls.Add(Me.rbTempRec)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        Me.GroupBox8.Location = New System.Drawing.Point(23, 64)
        Me.GroupBox8.Size = New System.Drawing.Size(221, 113)
        Me.GroupBox8.Text = "Select Send To"
        Me.rbFinRec.AutoSize = True
        Me.rbFinRec.Checked = True
        Me.rbFinRec.Location = New System.Drawing.Point(9, 30)
        Me.rbFinRec.Text = "Finished Stoc&k"
        Me.rbTempRec.AutoSize = True
        Me.rbTempRec.Location = New System.Drawing.Point(9, 65)
        Me.rbTempRec.Text = "&Temp Stock"
        '
        'panelEdit
        '
        Me.panelEdit.BackColor = System.Drawing.Color.DarkGray
        Me.panelEdit.Controls.Add(Me.listEdit)
        Me.panelEdit.Controls.Add(Me.GroupBox9)
        Me.panelEdit.Controls.Add(Me.GroupBox10)
        Me.panelEdit.Controls.Add(Me.GroupBox11)
        Me.panelEdit.Controls.Add(Me.GroupBox12)
        Me.panelEdit.Location = New System.Drawing.Point(200, 100)
        Me.panelEdit.Name = "panelEdit"
        Me.panelEdit.Size = New System.Drawing.Size(1000, 625)
        Me.panelEdit.Visible = False
        Me.listEdit.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader82})
        Me.listEdit.Columns.Add("Due Date", 80)
        Me.listEdit.Columns.Add("Remarks", 100)
        Me.listEdit.Dock = System.Windows.Forms.DockStyle.Top
        Me.listEdit.FullRowSelect = True
        Me.listEdit.GridLines = True
        Me.listEdit.Size = New System.Drawing.Size(1000, 325)
        Me.listEdit.View = System.Windows.Forms.View.Details
        Me.ColumnHeader29.Text = "Bale No"
        Me.ColumnHeader30.Text = "OSNO"
        Me.ColumnHeader31.Text = "Id"
        Me.ColumnHeader32.Text = "Issue Date"
        Me.ColumnHeader33.Text = "Challan"
        Me.ColumnHeader34.Text = "Len.Option"
        Me.ColumnHeader35.Text = "Sub Option"
        Me.ColumnHeader36.Text = "Len1"
        Me.ColumnHeader37.Text = "Len2"
        Me.ColumnHeader38.Text = "Rate1"
        Me.ColumnHeader82.Text = "Rate2"
        Me.GroupBox9.Controls.Add(Me.cmbFinEdit)
        Me.GroupBox9.Controls.Add(Me.lbNameEdit)
        Me.GroupBox9.Controls.Add(Me.lbName1Edit)
        Me.GroupBox9.Controls.Add(Me.lbName2Edit)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox9.ForeColor = System.Drawing.Color.White
        Me.GroupBox9.Location = New System.Drawing.Point(8, 337)
        Me.GroupBox9.Size = New System.Drawing.Size(165, 277)
        Me.GroupBox9.Text = "Finisher Id"
        Me.cmbFinEdit.Location = New System.Drawing.Point(10, 30)
        Me.cmbFinEdit.Size = New System.Drawing.Size(145, 24)
        Me.lbNameEdit.Location = New System.Drawing.Point(10, 70)
        Me.lbNameEdit.Size = New System.Drawing.Size(150, 40)
        Me.lbName1Edit.Location = New System.Drawing.Point(10, 115)
        Me.lbName1Edit.Size = New System.Drawing.Size(150, 40)
        Me.lbName2Edit.Location = New System.Drawing.Point(10, 160)
        Me.lbName2Edit.Size = New System.Drawing.Size(150, 40)
        Me.GroupBox11.Controls.Add(Me.chklenEdit)
        Me.GroupBox11.Controls.Add(Me.chkHeightEdit)
        Me.GroupBox11.Controls.Add(Me.lblenEdit)
        Me.GroupBox11.Controls.Add(Me.lbrateEdit)
        Me.GroupBox11.Controls.Add(Me.txtlen1Edit)
        Me.GroupBox11.Controls.Add(Me.txtlen2Edit)
        Me.GroupBox11.Controls.Add(Me.txtRate1Edit)
        Me.GroupBox11.Controls.Add(Me.txtRate2Edit)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.txtremarksEdit)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox11.ForeColor = System.Drawing.Color.White
        Me.GroupBox11.Location = New System.Drawing.Point(360, 337)
        Me.GroupBox11.Size = New System.Drawing.Size(330, 277)
        Me.lblenEdit.AutoSize = True
        Me.lblenEdit.Location = New System.Drawing.Point(110, 25)
        Me.lblenEdit.Text = "Length"
        Me.lbrateEdit.AutoSize = True
        Me.lbrateEdit.Location = New System.Drawing.Point(220, 25)
        Me.lbrateEdit.Text = "Rate"
        Me.chklenEdit.AutoSize = True
        Me.chklenEdit.Location = New System.Drawing.Point(10, 55)
        Me.chklenEdit.Text = "Length"
        Me.chkHeightEdit.AutoSize = True
        Me.chkHeightEdit.Location = New System.Drawing.Point(10, 95)
        Me.chkHeightEdit.Text = "Height"
        Me.txtlen1Edit.Location = New System.Drawing.Point(110, 52)
        Me.txtlen1Edit.Size = New System.Drawing.Size(100, 22)
        Me.txtlen2Edit.Location = New System.Drawing.Point(110, 92)
        Me.txtlen2Edit.Size = New System.Drawing.Size(100, 22)
        Me.txtRate1Edit.Location = New System.Drawing.Point(220, 52)
        Me.txtRate1Edit.Size = New System.Drawing.Size(100, 22)
        Me.txtRate2Edit.Location = New System.Drawing.Point(220, 92)
        Me.txtRate2Edit.Size = New System.Drawing.Size(100, 22)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 140)
        Me.Label28.Text = "Remarks"
        Me.txtremarksEdit.Location = New System.Drawing.Point(110, 137)
        Me.txtremarksEdit.Multiline = True
        Me.txtremarksEdit.Size = New System.Drawing.Size(210, 60)
        Me.GroupBox12.Controls.Add(Me.datIsuEdit)
        Me.GroupBox12.Controls.Add(Me.datdueEdit)
        Me.GroupBox12.Controls.Add(Me.btnUpdate)
        Me.GroupBox12.Controls.Add(Me.btncloseEdit)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(700, 337)
        Me.GroupBox12.Size = New System.Drawing.Size(290, 277)
        Me.GroupBox12.Text = "Issue Date / Due Date"
        Me.datIsuEdit.CustomFormat = "dd/MM/yyyy"
        Me.datIsuEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datIsuEdit.Location = New System.Drawing.Point(15, 35)
        Me.datIsuEdit.Size = New System.Drawing.Size(130, 22)
        Me.datdueEdit.CustomFormat = "dd/MM/yyyy"
        Me.datdueEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datdueEdit.Location = New System.Drawing.Point(150, 35)
        Me.datdueEdit.Size = New System.Drawing.Size(130, 22)
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.Location = New System.Drawing.Point(15, 220)
        Me.btnUpdate.Size = New System.Drawing.Size(100, 40)
        Me.btnUpdate.Text = "&Update"
        Me.btncloseEdit.ForeColor = System.Drawing.Color.Black
        Me.btncloseEdit.Location = New System.Drawing.Point(150, 220)
        Me.btncloseEdit.Size = New System.Drawing.Size(100, 40)
        Me.btncloseEdit.Text = "&Close"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.DarkGray
        Me.Panel12.Controls.Add(Me.Label12)
        Me.Panel12.Controls.Add(Me.datUpdate)
        Me.Panel12.Controls.Add(Me.Label15)
        Me.Panel12.Controls.Add(Me.txtUpdate)
        Me.Panel12.Controls.Add(Me.Button7)
        Me.Panel12.Controls.Add(Me.Button8)
        Me.Panel12.Controls.Add(Me.listUpdate)
        Me.Panel12.Location = New System.Drawing.Point(500, 330)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(517, 240)
        Me.Panel12.Visible = False
        Me.datUpdate.CustomFormat = "dd/MM/yyyy"
        Me.datUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datUpdate.Location = New System.Drawing.Point(135, 163)
        Me.datUpdate.Size = New System.Drawing.Size(130, 22)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(23, 200)
        Me.Label15.Text = "Penalty"
        Me.txtUpdate.Location = New System.Drawing.Point(135, 197)
        Me.txtUpdate.Size = New System.Drawing.Size(130, 22)
        Me.Button7.Location = New System.Drawing.Point(290, 160)
        Me.Button7.Size = New System.Drawing.Size(100, 28)
        Me.Button7.Text = "&Update"
        Me.Button8.Location = New System.Drawing.Point(290, 194)
        Me.Button8.Size = New System.Drawing.Size(100, 28)
        Me.Button8.Text = "&Close"
        '
        'ListView2
        '
        Me.ListView2.Columns.Add("Bale No", 100)
        Me.ListView2.Columns.Add("OSNO", 80)
        Me.ListView2.Columns.Add("Id", 80)
        Me.ListView2.Columns.Add("Quality", 80)
        Me.ListView2.Columns.Add("Design", 80)
        Me.ListView2.Columns.Add("Color", 80)
        Me.ListView2.Columns.Add("Size", 90)
        Me.ListView2.Columns.Add("Area/Length", 90)
        Me.ListView2.Columns.Add("Remarks", 120)
        Me.ListView2.Columns.Add("Unit", 50)
        Me.ListView2.Columns.Add("Rate", 70)
        Me.ListView2.Columns.Add("Type", 90)
        Me.ListView2.Columns.Add("Penalty", 70)
        Me.ListView2.Columns.Add("tno", 30)
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Name = "ListView2"
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'listMainRec
        '
        Me.listMainRec.CheckBoxes = True
        Me.listMainRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.listMainRec.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.listMainRec.FullRowSelect = True
        Me.listMainRec.GridLines = True
        Me.listMainRec.Name = "listMainRec"
        Me.listMainRec.Size = New System.Drawing.Size(1551, 265)
        Me.listMainRec.View = System.Windows.Forms.View.Details
        Me.ColumnHeader14.Text = "Bale No"
        Me.ColumnHeader14.Width = 100
        Me.ColumnHeader15.Text = "OSNO"
        Me.ColumnHeader15.Width = 80
        Me.ColumnHeader16.Text = "Id"
        Me.ColumnHeader16.Width = 80
        Me.ColumnHeader17.Text = "Quality"
        Me.ColumnHeader17.Width = 80
        Me.ColumnHeader18.Text = "Design"
        Me.ColumnHeader18.Width = 80
        Me.ColumnHeader19.Text = "Color"
        Me.ColumnHeader19.Width = 80
        Me.ColumnHeader20.Text = "Size"
        Me.ColumnHeader20.Width = 100
        Me.ColumnHeader21.Text = "Area"
        Me.ColumnHeader21.Width = 80
        Me.ColumnHeader22.Text = "Remarks"
        Me.ColumnHeader22.Width = 150
        Me.ColumnHeader23.Text = "Unit"
        Me.ColumnHeader23.Width = 80
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
