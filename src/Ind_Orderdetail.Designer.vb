<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ind_Orderdetail
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtqulty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcolor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtpono As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents grupbox As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmap As System.Windows.Forms.TextBox
    Friend WithEvents txtmapqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtmaprat As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtwoolenyarn As System.Windows.Forms.TextBox
    Friend WithEvents txtwoolqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtwoolrat As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttar As System.Windows.Forms.TextBox
    Friend WithEvents txttarqnty As System.Windows.Forms.TextBox
    Friend WithEvents txttarrat As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtsut As System.Windows.Forms.TextBox
    Friend WithEvents txtsutqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtsutrat As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txttharry As System.Windows.Forms.TextBox
    Friend WithEvents txttharryqnt As System.Windows.Forms.TextBox
    Friend WithEvents txttharryrat As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtsilk As System.Windows.Forms.TextBox
    Friend WithEvents txtsilkqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtsilkrat As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtothermat As System.Windows.Forms.TextBox
    Friend WithEvents txtothermatqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtothermatrat As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtdygchg As System.Windows.Forms.TextBox
    Friend WithEvents txtdyngqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtdyngrat As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtweavng As System.Windows.Forms.TextBox
    Friend WithEvents txtweavqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtweavrat As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtcliping As System.Windows.Forms.TextBox
    Friend WithEvents txtclipngqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtclipngrat As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtstreching As System.Windows.Forms.TextBox
    Friend WithEvents txtstrechngqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtstrechngrat As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtwashing As System.Windows.Forms.TextBox
    Friend WithEvents txtwashngqnt As System.Windows.Forms.TextBox
    Friend WithEvents txtwashngrat As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtbinding As System.Windows.Forms.TextBox
    Friend WithEvents txtbindngqnt As System.Windows.Forms.TextBox
    Friend WithEvents txtbindngrat As System.Windows.Forms.TextBox
    Friend WithEvents txtreparing As System.Windows.Forms.TextBox
    Friend WithEvents txtreprngqnt As System.Windows.Forms.TextBox
    Friend WithEvents txtreprngrat As System.Windows.Forms.TextBox
    Friend WithEvents txtfinising As System.Windows.Forms.TextBox
    Friend WithEvents txtfinisngqnt As System.Windows.Forms.TextBox
    Friend WithEvents txtfinisngrat As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox74 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox79 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox80 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtotherchg As System.Windows.Forms.TextBox
    Friend WithEvents txtotherqnt As System.Windows.Forms.TextBox
    Friend WithEvents txtothrrat As System.Windows.Forms.TextBox
    Friend WithEvents TextBox82 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox83 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox84 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox85 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox86 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox87 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox89 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cmbdesgn As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtdesgnno As System.Windows.Forms.ComboBox
    Friend WithEvents lblamt As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
End Class
