Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added none, and finalizer calls pass disposing
        ' as False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim i As Integer = 0
    ''' <summary>
    ''' These lists start empty, never Nothing.
    ''' </summary>
    Dim sizeL As New List(Of String)
    Dim gloQltyL As New List(Of String)
    Dim gloDesignL As New List(Of String)
    Dim listQnty As New List(Of Integer)
    Dim isSlipNo As Boolean = False
    Dim ordno As String = ""
    ''' <summary>
    ''' CStr(False) stores the text "False", so compare this flag as a String, not a Boolean.
    ''' </summary>
    Dim fnd As String = CStr(False)
    Dim osno As String = ""
    Dim cno_exst As Integer = 0
    Dim pre_CarpetNo As String = ""
    Dim gloCol As New List(Of String)
    Dim length As New List(Of String)
    Dim ig As Integer = 0

End Class
