''' <summary>
''' Creates a material master row (materials: category, item, opening quantity, unit, code,
''' purchase rate, dyeing rate, HSN, GST %). An item given a colour code is a dye shade and is
''' also written to color_code, which Edit_Color_Code lists.
''' </summary>
Public Class Creatematerial
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbmaterial As New ComboBox
    Friend WithEvents txtsubmaterial As New TextBox
    ''' <summary>
    ''' The numeric boxes start at "0", so Val and the insert get 0 when they are left untouched.
    ''' </summary>
    Friend WithEvents txtqnty As New TextBox With {.Text = "0"}
    ''' <summary>
    ''' The unit starts as "Kg.", so the blank-unit check only fails if the user clears it.
    ''' </summary>
    Friend WithEvents cmbunit As New ComboBox With {.Text = "Kg."}
    Friend WithEvents txtcode As New TextBox
    Friend WithEvents txtpurrate As New TextBox With {.Text = "0"}
    Friend WithEvents txtdyeingrate As New TextBox With {.Text = "0"}
    Friend WithEvents txthsn As New TextBox
    Friend WithEvents txtgst As New TextBox With {.Text = "0"}
    Friend WithEvents txtcolorcode As New TextBox
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        cmbunit.Items.AddRange(New Object() {"Kg.", "Pcs.", "Mtr.", "Ltr.", "Pkt.", "Box", "Bund."})
        Lay(Me, "Create Material", New String() {"Category (Item)", "Sub Item", "Opening Qty", "Unit", "Code", "Pur. Rate", "Dyeing Rate", "HSN", "GST %", "Colour Code (shade)"},
            Fields(), New Button() {btnsave, btnclose})
    End Sub

    ''' <summary>The boxes in materials' column order, then the colour code.</summary>
    Function Fields() As Control()
        ' The colour code is last and has no materials column; it is used only for the color_code
        ' insert.
        Return New Control() {cmbmaterial, txtsubmaterial, txtqnty, cmbunit, txtcode, txtpurrate, txtdyeingrate, txthsn, txtgst, txtcolorcode}
    End Function

    Private Sub Creatematerial_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(cmbmaterial, "select distinct(material) from materials order by material")
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        If cmbmaterial.Text = "" Or txtsubmaterial.Text = "" Or cmbunit.Text = "" Then
            MsgBox("Please fill Item, Sub Item and Unit.", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        Try
            ' A duplicate means the same category and sub item together, so the same sub item is
            ' accepted under a different category.
            If Found("select material from materials where material=@p0 and submaterial=@p1", cmbmaterial.Text, txtsubmaterial.Text) Then
                MsgBox("This material already exists.", MsgBoxStyle.Information, "Duplicate")
                Exit Sub
            End If
            ' Only the opening quantity goes through Val, which reads the leading number, so
            ' "12.5kg" is stored as 12.5; the rates, HSN and GST are passed as their text, and the
            ' unit goes to column type.
            Exec("insert into materials (material,submaterial,quantity,type,code,purrate,dyeingrate,hsn,gst) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)",
                 cmbmaterial.Text, txtsubmaterial.Text, Val(txtqnty.Text), cmbunit.Text, txtcode.Text, txtpurrate.Text, txtdyeingrate.Text, txthsn.Text, txtgst.Text)
            If txtcolorcode.Text <> "" Then
                ' The shade row stores the sub item as color, the colour code as code and the
                ' dyeing rate as rt, with dgn fixed to '-'.
                Exec("insert into color_code (color,code,rt,dgn) values(@p0,@p1,@p2,'-')", txtsubmaterial.Text, txtcolorcode.Text, txtdyeingrate.Text)
            End If
            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            ' Category, unit, rates, HSN and GST are kept, so several sub items of one category
            ' can be entered one after another.
            txtsubmaterial.Text = ""
            txtcode.Text = ""
            txtcolorcode.Text = ""
            ' The category list is reloaded, so a newly typed category becomes pickable.
            Creatematerial_Load(Nothing, Nothing)
        Catch ex As Exception
            ' If the color_code insert fails, the materials row written just before it stays, and
            ' this message is shown.
            MsgBox("Error while saving record", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
