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
