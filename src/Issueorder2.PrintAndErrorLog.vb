' Event handlers for the issue-order form: confirmed navigation to other dialogs, keystroke
' filtering on several text boxes, and printing of an issue slip. Printing goes through
' DesignWisePrint when chkprntdgn is ticked and through printIssueOrderRDLC otherwise. WriteLog
' appends error entries to data\error.log under the application's startup folder.
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Imports Num2Alpha
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        ' Only a Yes answer opens setupmode; ShowDialog blocks until that form closes.
        Dim z As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        If z = DialogResult.Yes Then
            Dim frm As New setupmode
            frm.ShowDialog()
            frm.Focus()
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim frm As New OrderStatus
        frm.ShowDialog()
        frm.Focus()
    End Sub


    Private Sub txtPrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrate.KeyPress, txtPqnty.KeyPress, txtqnt.KeyPress, txtrate.KeyPress, txtComission.KeyPress
        ' Char.IsLetter rejects letters of any script, but digits, punctuation, spaces and control
        ' keys such as Backspace still get through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The remarks box gets the same letter-blocking rule as the quantity and rate boxes.
    ''' </summary>
    Private Sub txtPremarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPremarks.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub



    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        If cmbchallan.Text = "" Then
            MsgBox("Purza No are Empty")

        Else
            If Not Setid() Then
            End If
            Try
            Catch ex As Exception
            End Try

            If chkprntdgn.Checked = True Then
                ' The outer check tests the untrimmed text, so a slip number of only spaces gets
                ' here and is stopped before DesignWisePrint opens.
                If Trim(cmbchallan.Text) = "" Then
                    MsgBox("Please Enter Slip No.!", MsgBoxStyle.Exclamation, "Order No.")
                    Exit Sub
                Else
                    ' Show is modeless, so this handler carries on and hides panelprint while
                    ' DesignWisePrint stays open.
                    prntdgn = 1
                    Dim frm As New DesignWisePrint
                    frm.IsuslipNo = Trim(cmbchallan.Text)
                    frm.Show()

                End If
            Else
                Try
                    printIssueOrderRDLC()

                Catch ex As Exception
                    ' Exit Sub skips the line that hides panelprint, so the panel stays visible
                    ' after a failed print.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Print")
                    Exit Sub
                End Try
            End If
            panelprint.Visible = False
        End If

    End Sub


#Region "Error Log"
    ' *****  Write  Error Log Function   ******'
    Public Function WriteLog(ByVal log As String, ByVal functionName As String, ByVal section As String)
        ' File number 1 is fixed, and Append mode creates error.log if it is missing, but the data
        ' folder must already exist.
        FileOpen(1, Application.StartupPath & "\data\error.log", OpenMode.Append)
        EOF(1)
        ' WriteLine wraps each string in quotation marks, so each entry has a quoted header line,
        ' the quoted message and a separator line.
        WriteLine(1, DateTime.Now.ToString + " " + functionName + " " + section)
        WriteLine(1, log)
        WriteLine(1, "************************************************************************")
        FileClose(1)
    End Function
#End Region


End Class
