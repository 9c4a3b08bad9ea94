' Declares the controls and private per-instance fields of a Windows Forms window, with the MySQL
' client, WinForms report viewer and Excel interop (aliased as Excel) imported.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses, and Friend
    ''' makes them reachable anywhere in the assembly.
    ''' </summary>
    Friend WithEvents chkalYd As System.Windows.Forms.CheckBox
    Friend WithEvents chkcolr As System.Windows.Forms.CheckBox
    Friend WithEvents lblmob As System.Windows.Forms.Label
    Friend WithEvents lbladrs As System.Windows.Forms.Label
    Friend WithEvents txtqnt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtwarp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtpht2 As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtweft2 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txttqlt As System.Windows.Forms.TextBox
    Friend WithEvents txtrem As System.Windows.Forms.TextBox
    Friend WithEvents txtsriy As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Class-level Dim fields are private to each form instance; until set, strings and arrays are
    ''' Nothing, numbers 0 and booleans False.
    ''' </summary>
    Dim matArr1(,) As String
    ''' <summary>
    ''' Each element of this array holds a list reference that stays Nothing until a list is
    ''' assigned to it.
    ''' </summary>
    Dim matList(,) As List(Of String)
    Dim z As Integer
    Dim len As Integer 'for length of bales
    Dim quality, design, color As String 'for gucchi
    Dim indexGucchi As Integer 'for gucchi
    Dim listFirstBale As Integer
    ''' <summary>
    ''' Despite being called global, this field is visible only inside this class.
    ''' </summary>
    Dim tnoVar As String 'global variable for t no
    Dim accSlipNo As Boolean
    Dim memberIndex As Integer
    Dim char_firstBal, char_secondBal As String
    Dim int_firstBal, int_secondBal As Integer
    Dim firstBal, secondBal As String
    Dim index As Integer
    Dim ind As Integer
    ''' <summary>
    ''' Holds the positions of a ListView's selected items, not the items themselves.
    ''' </summary>
    Dim indexes As System.Windows.Forms.ListView.SelectedIndexCollection
    Dim indx As System.Windows.Forms.ListView.SelectedIndexCollection
    Dim qunt, stbale, enbale As String
    Dim ArrUP(,) As String
    Dim nextbale As String
    Dim strqnty As Integer
    Dim strlc As String
    Dim STORE_LC As String

End Class
