Imports System.Reflection
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: the program's start without its message loop, the test's own rows, events raised
''' as a user would, and the message boxes and dialogs a step raises, recorded and closed.
''' </summary>
Public Module Ui
    ''' <summary>Texts of the modal windows closed by Run, oldest first.</summary>
    Public ReadOnly Said As New List(Of String)

    ''' <summary>Connects as Module1.Main does, once; forms then run on con.</summary>
    Public Sub Start()
        If con Is Nothing OrElse con.State <> ConnectionState.Open Then
            Application.EnableVisualStyles()
            ConnectToDatabase2()
        End If
    End Sub

    ''' <summary>Runs SQL on a connection of the test's own; values are @p0, @p1, ...</summary>
    Public Function Sql(query As String, ParamArray values() As Object) As DataTable
        Using c As New MySqlConnection("database=carpet; data source=localhost;user id=root ;password=YOUR_DB_PASSWORD;")
            c.Open()
            Dim cmd As New MySqlCommand(query, c)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim t As New DataTable
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    ''' <summary>Raises a control's (or tool strip item's) event through its On... method, e.g. Fire(Button1, "Click").</summary>
    Public Sub Fire(target As Object, eventName As String, Optional e As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        m.Invoke(target, New Object() {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Runs a step; each modal window that opens meanwhile (message box or dialog) is recorded in
    ''' Said and handed to onDialog, or else closed with the answer given.
    ''' </summary>
    Public Sub Run(stepToRun As Action, Optional answer As DialogResult = DialogResult.OK, Optional onDialog As Action(Of Form) = Nothing)
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                                       Dim boxText = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                       Said.Add(f.Text & ": " & If(boxText Is Nothing, String.Join(" ", Texts(f)), boxText.GetValue(f)))
                                       If onDialog Is Nothing Then f.DialogResult = answer Else onDialog(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            stepToRun()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    Private Function Texts(c As Control) As IEnumerable(Of String)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x.Text}.Concat(Texts(x))).Where(Function(s) s <> "")
    End Function
End Module
