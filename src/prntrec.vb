' Declares the controls and state of a Windows Forms window: dozens of panels, labels and buttons,
' two timers, a background worker and a menu strip, each held in a WithEvents field so that
' handlers marked Handles can bind to it. Next to the controls are plain fields holding a flag, a
' list of strings with a count and a current position, a ListView selection and an integer. The
' constructor only calls InitializeComponent and sets no other field, so the fields below keep
' their declared initial values.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prntrec
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one of them moves every
    ''' Handles-bound handler from the old instance to the new one, and setting it to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents news_show As System.Windows.Forms.Label
    Friend WithEvents tim As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents dat As System.Windows.Forms.Label
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly, but the window is blocked while they run.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, where controls must not be touched.
    ''' ProgressChanged and RunWorkerCompleted are raised back on the UI thread when the worker was
    ''' started from it.
    ''' </summary>
    Friend WithEvents shownews As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Like Timer1, this timer ticks on the UI thread and does nothing until Enabled is True or
    ''' Start is called.
    ''' </summary>
    Friend WithEvents displaynewsdata As System.Windows.Forms.Timer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents lblyear As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblCompanyAddress As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SetupManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateBuyerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateContractorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateFinisherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateOtherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonsListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProductionUnitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinishingsTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MaterialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialPurchasePrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CarpetBazarPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CarpetBazarPrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CarpetPurchaseBillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinishingChallanPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvoicePrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalInvPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button

    ''' <summary>
    ''' Because this field is Public, other code can set it, and it holds Nothing until something
    ''' assigns it.
    ''' </summary>
    Public config1 As String
    
    ''' <summary>
    ''' Starts False, and no code here sets it to True.
    ''' </summary>
    Dim news_downloaded As Boolean = False
    ''' <summary>
    ''' The list is created together with the form, so at first use it is empty rather than Nothing.
    ''' Reading index 0 still throws until an item is added.
    ''' </summary>
    Dim news_data As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Int16 holds at most 32767, and Visual Basic checks integer overflow by default, so adding 1
    ''' to 32767 throws OverflowException instead of wrapping to -32768.
    ''' </summary>
    Dim news_count As Int16 = 0
    Dim current_news_pos As Int16 = 0
    ''' <summary>
    ''' Holds Nothing until assigned, so reading Count from it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Starts at 0, which is also a valid first index, so a value of 0 alone does not show whether
    ''' this field has been set.
    ''' </summary>
    Dim indx As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
    
End Class
