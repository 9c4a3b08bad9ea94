' Declares the controls of a Windows Forms window for entering PakingList details: a tab control
' with three pages, panels grouping text boxes for parties, payment terms, marks, goods and
' weights, combo boxes and radio buttons for choosing a stock source, buttons, and labels that
' show totals. Every control is a Friend WithEvents field, so another part of this partial class
' can bind event handlers to it with a Handles clause, and any code in the same assembly can reach
' it. The five private fields at the end are per-form state that starts at default values for each
' new instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets code anywhere in the assembly reach these controls, not only this form.
    ''' Because they are WithEvents, assigning a different control to a field moves its
    ''' Handles-bound handlers to the new control.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Holds TabPage1 to TabPage3. Which page a control appears on depends on its parent container,
    ''' not on the order of these declarations.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtBuyerIfOther As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtConsignee As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtExporter As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtExporterRef As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTermOfPayment As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtKindsOfPackage As System.Windows.Forms.TextBox
    Friend WithEvents txtDescriptionOfGoods As System.Windows.Forms.TextBox
    Friend WithEvents txtMarksNo As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents cmbccno As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Radio buttons exclude each other only within the same parent container, so the panel each
    ''' one is placed in decides which choices are mutually exclusive.
    ''' </summary>
    Friend WithEvents rbnSelectedOrderNo As System.Windows.Forms.RadioButton
    Friend WithEvents rdFinishedStock As System.Windows.Forms.RadioButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents rbnWithoutStock As System.Windows.Forms.RadioButton
    Friend WithEvents rbnRawStock As System.Windows.Forms.RadioButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' The weight and bale fields are plain text boxes, so their values arrive as strings that may
    ''' be empty or non-numeric and must be parsed before any arithmetic.
    ''' </summary>
    Friend WithEvents txtWt As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtGrWt As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtBaleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The totals are shown in labels rather than text boxes, so the user cannot edit them directly
    ''' and only code can change their text.
    ''' </summary>
    Friend WithEvents labTotalNoOfCartons As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents labTotalPcs As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents cmbqltyy As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdgnn As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtstkqnt As System.Windows.Forms.TextBox
    Friend WithEvents txtpc As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbcomp As System.Windows.Forms.ComboBox
    Friend WithEvents txtcd As System.Windows.Forms.TextBox
    Friend WithEvents txtyer As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Starts as Nothing, so reading it before it is assigned yields no table name rather than an
    ''' empty string.
    ''' </summary>
    Private tablename As String
    ''' <summary>
    ''' A SelectedIndexCollection is a live view of its ListView's current selection, not a
    ''' snapshot, so its contents change whenever that selection changes.
    ''' </summary>
    Private indexes As ListView.SelectedIndexCollection
    Private index As Integer
    ''' <summary>
    ''' Both index fields start at 0, which is also the first valid list position, so a value of 0
    ''' alone cannot show whether a position was ever stored.
    ''' </summary>
    Private indexForStockList As Integer
    Private sizlen As String
End Class
