Imports System.IO

''' <summary>
''' Design picture of a quality / design / colour (globals Aq, Ad, Ac): shows the stored picture
''' GetImageDir() &amp; quality (with "/" as "@") &amp; "_" &amp; design &amp; "_" &amp; colour &amp; ".img" and stores a
''' picked picture file under that name.
''' </summary>
Public Class DesignImage
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Location = New Point(20, 15), .Size = New Size(460, 20)}
    Friend WithEvents PictureBox1 As New PictureBox With {.Location = New Point(20, 40), .Size = New Size(460, 300), .SizeMode = PictureBoxSizeMode.Zoom, .BorderStyle = BorderStyle.FixedSingle}
    Friend WithEvents TextBox1 As New TextBox With {.Location = New Point(20, 352), .Size = New Size(360, 24)}
    Friend WithEvents Button1 As New Button With {.Text = "&Browse", .Location = New Point(390, 350), .Size = New Size(90, 28)}
    Friend WithEvents Button2 As New Button With {.Text = "&Save", .Location = New Point(290, 390), .Size = New Size(90, 28)}
    Friend WithEvents Button3 As New Button With {.Text = "&Close", .Location = New Point(390, 390), .Size = New Size(90, 28)}

    Public Sub New()
        Me.Text = "Design Image"
        Me.ClientSize = New Size(500, 430)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {Label1, PictureBox1, TextBox1, Button1, Button2, Button3})
    End Sub

    Function ImageFile() As String
        Return GetImageDir() & Trim(Aq).Replace("/", "@") & "_" & Trim(Ad) & "_" & Trim(Ac) & ".img"
    End Function

    ' The picture is read into memory so that the file is not kept open.
    Function load_image() As Boolean
        Label1.Text = "Quality : " & Aq & "   Design : " & Ad & "   Colour : " & Ac
        ' The box is cleared first, so when no file exists for the current combination it shows
        ' nothing rather than the previous picture.
        PictureBox1.Image = Nothing
        If File.Exists(ImageFile()) Then
            PictureBox1.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(ImageFile())))
            Return True
        End If
        ' The result says whether a stored picture was found, but the calls in this file ignore
        ' it.
        Return False
    End Function

    Private Sub DesignImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_image()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All files|*.*"
        ' Cancelling leaves TextBox1 unchanged. A path typed by hand is accepted too, because
        ' Button2 only checks that the file exists.
        If dlg.ShowDialog() = DialogResult.OK Then TextBox1.Text = dlg.FileName
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not File.Exists(TextBox1.Text) Then
            MsgBox("Please select a picture file", MsgBoxStyle.Exclamation, "Image")
            Exit Sub
        End If
        ' With overwrite set, a picture already stored for the same quality, design and colour is
        ' replaced. The file is copied as it is under the .img name, whatever its original
        ' extension.
        File.Copy(TextBox1.Text, ImageFile(), True)
        ' Reloading from the destination path shows the copy that was stored, not the picked
        ' source file.
        load_image()
        MsgBox("Image Saved", MsgBoxStyle.Information, "Image")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
