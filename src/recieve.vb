Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim listBaleNo As New List(Of String)
    Dim listQnty As New List(Of String)
    Dim strsz As New List(Of String)

    Dim chk_found As Boolean = False

    Dim cno_exst As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the lookup lists, the slip list and the weaver list (Id, Name, Branch, Address).
    ''' </summary>
    Private Sub recieve_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadAll()
        lodSlipno()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select cid, nam, street, city from contractor order by cid", con)
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            listID.Items.Add(rd.GetString(0)).SubItems.AddRange(New String() {rd.GetString(1), rd.GetString(2), rd.GetString(3)})
        End While
        rd.Close()
    End Sub

    ''' <summary>
    ''' Lists the slips issued to the weaver in txtId: issued date, slip, order, issued pieces and
    ''' delivery date.
    ''' </summary>
    Sub loadOrdersheet()
        listOrdersheet.Items.Clear()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select dat, slipno, osno, sum(quantity), dd from issueorder where id=@id group by slipno, osno order by slipno", con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            listOrdersheet.Items.Add(rd.GetString(0)).SubItems.AddRange(New String() {rd.GetString(1), rd.GetString(2), rd.GetValue(3).ToString(), rd.GetString(4)})
        End While
        rd.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        show_chnodata()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when called from the finalizer, where managed objects may already be gone;
        ' components stays Nothing if the designer created none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
