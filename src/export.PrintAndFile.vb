' Builds a printable attendance report and imports punch records from a text file. The print
' handler clears the current user's rows in the [print] table and can total worked hours and paid
' days for the employee chosen in ComboBox2. It then copies the grid rows into [print] and opens
' frm_prn with those totals. read_xls reads a tab-separated file picked through od and adds one
' exportdata row per line, using Field to take columns by 1-based position.
Imports System.IO

Partial Public Class export
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File dialog that read_xls uses to pick the file to import.
    ''' </summary>
    Friend WithEvents od As System.Windows.Forms.OpenFileDialog

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        ' An empty grid has nothing to print.
        If DG1.RowCount = 0 Then Exit Sub
        ' Clearing this user's earlier rows keeps a new print run from mixing in old data; other
        ' users' rows are left alone.
        db.Execute("delete from [print] WHERE [user_] ='" & xuser_code & "'")
        dim rs As New ADODB.Recordset
        Dim hh, period As Integer
        Dim xday_ As Long
        Dim xho As Single
        hh = 0
        period = 0

        ' The employee's Hour flag decides whether worked time is totaled, and period is
        ' multiplied by the number of worked days.
        rs.Open("Select emp_data.* FROM emp_data  Where (em_code = " & CLng(ComboBox2.SelectedValue) & ")", db)
        hh = rs.Fields("Hour").Value
        period = rs.Fields("period").Value
        rs.Close()
        If hh = 1 Then
            rs.Open("Select * FROM checkinout Where (userid = " & CLng(ComboBox2.SelectedValue) & ") and (checktime >='" & D3.Value.Date & "' and checktime<='" & D4.Value.Date & "') and checktype = 'A'", db)
            Dim hh2 As Integer
            hh2 = rs.RecordCount
            rs.Close()

            ' D4.Value.Date is midnight, so the end bound goes one day further to take in punches
            ' during D4 itself. A null repeat counts as 0, and rows with repeat 10 are skipped.
            ' Sorting by time lets each out pair with the in before it.
            rs.Open(" select * from checkinout where userid = " & CLng(ComboBox2.SelectedValue) & " and (checktime >='" & D3.Value.Date & "' and checktime<='" & DateAdd("d", 1, D4.Value.Date) & "') " & " And isnull(repeat,0) <> 10 and (checktype = 'I' Or checktype = 'O') " & " order by checktime", db)
            Dim xtimein As Date = New Date(1900, 1, 1)
            Dim xday, xcount As Integer
            Dim xin As Date
            Dim ho As Date
            xcount = 0
            While Not rs.EOF
                xin = rs.Fields("CHECKTIME").Value
                ' Dropping the time of day lets punches be compared by date.
                xin = New Date(xin.Year, xin.Month, xin.Day)

                If rs.Fields("CHECKTYPE").Value = "I" Then
                    ho = rs.Fields("CHECKTIME").Value
                    xcount = 1
                    ' Each date counts once however many ins it has, so ins at 08:00 and 13:00 on
                    ' one date add 1 to xday.
                    If xtimein <> xin Then
                        xday = xday + 1
                        xtimein = xin
                    End If

                ElseIf xcount = 1 Then
                    Dim ho2 As Date
                    ho2 = rs.Fields("CHECKTIME").Value
                    ' Minutes from the last in to this out, turned into hours: 08:00 to 16:30 is
                    ' 510/60 = 8.5. An out before any in is ignored because xcount is still 0.
                    xho = xho + DateDiff(DateInterval.Minute, ho, ho2) / 60
                    xday_ = xday_ + period
                End If

                rs.MoveNext()
            End While
            rs.Close()

            ' This overwrites what the loop added to xday_, so the result is distinct days times
            ' period: 3 days with period 8 gives 24.
            xday_ = xday * period
        End If


        ' Opened updatable so that AddNew can append rows.
        rs.Open("select * from [print]where [user_] = " & xuser_code, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        For i As Integer = 0 To DG1.RowCount - 1
            rs.AddNew()
            rs.Fields("f1").Value = Format(DG1.Rows(i).Cells(2).Value, "yyyy/MM/dd")
            ' Empty time cells leave f2 and f3 unset instead of formatting a blank value.
            If DG1.Rows(i).Cells(3).Value.ToString <> "" Then rs.Fields("f2").Value = Format(DG1.Rows(i).Cells(3).Value, "hh:mm tt")
            If DG1.Rows(i).Cells(4).Value.ToString <> "" Then rs.Fields("f3").Value = Format(DG1.Rows(i).Cells(4).Value, "hh:mm tt")
            rs.Fields("f4").Value = DG1.Rows(i).Cells(5).Value.ToString
            rs.Fields("f5").Value = DG1.Rows(i).Cells(6).Value.ToString
            rs.Fields("f6").Value = DG1.Rows(i).Cells(8).Value.ToString
            rs.Fields("user_").Value = xuser_code
        Next
        rs.Update()
        rs.Close()
        rs = Nothing
        ' Type 8 and the two totals go to the print form; both totals stay 0 when Hour isn't 1.
        frm_prn.xtype = 8
        frm_prn.xvar1 = xday_
        frm_prn.xvar2 = xho
        frm_prn.ShowDialog()
    End Sub
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Sub read_xls()
        Me.Cursor = Cursors.WaitCursor
        od.FileName = ""
        Dim path As String
        ' Cancelling the dialog leaves path empty, so the cursor is restored and nothing is read.
        If od.ShowDialog = Windows.Forms.DialogResult.OK Then path = od.FileName Else path = ""
        If path = "" Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        On Error GoTo 0
        Dim strLine As String
        Dim id As Integer
        Dim sr As New StreamReader(path)

        Dim dttime As Date
        Dim io As String
        Dim rs = New ADODB.Recordset

        rs.Open("select * from exportdata ", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While sr.Peek <> -1
            strLine = sr.ReadLine()
            id = Field(strLine, Chr(9), 1)
            dttime = Field(strLine, Chr(9), 2)
            io = Field(strLine, Chr(9), 4)
            rs.AddNew()
            rs.Fields("USERID").Value = id
            ' Codes 1 and 5 in column 4 are stored as out punches; any other value is stored as an
            ' in.
            rs.Fields("CHECKTYPE").Value = IIf(io = 1 Or io = 5, xoutvar, xinvar)
            rs.Fields("sensorid").Value = 1
            rs.Fields("CHECKTIME").Value = dttime
        Loop
        rs.Update()
        rs.Close()
        sr.Close()

    End Sub

    ''' <summary>
    ''' Returns the lngCount-th piece, counting from 1, of strInput split on strDelimiter. Past the
    ''' last piece the whole input comes back: for "5&lt;tab&gt;2020" with lngCount 3, index 2 is
    ''' above UBound 1.
    ''' </summary>
    Function Field(ByVal strInput As String, ByVal strDelimiter As String, ByVal lngCount As Long) As String
        Dim parts() As String
        parts = Split(strInput, strDelimiter)

        lngCount = lngCount - 1
        If lngCount > UBound(parts) Then
            Field = strInput
            Exit Function

        End If
        Field = parts(lngCount)
    End Function
End Class
