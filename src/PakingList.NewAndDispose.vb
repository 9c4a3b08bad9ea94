' Declares the PakingList form's shared counters and packing number, builds the form, and frees
' designer components only on explicit disposal.
Imports MySql.Data.MySqlClient
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    Dim totalpcs As Integer = 0
    Dim totalCartons As Integer = 0
    Dim packingno As String = ""
    Dim chkd As String = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both disposal paths so the base form always completes its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

End Class
