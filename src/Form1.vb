Imports System.Data.SqlClient

Public Class Form1
    Dim connStr As String
    Dim rowIndx As Int32
    Dim currMang As CurrencyManager
    Dim driveDT As New DataTable
    Dim connDonor As SqlConnection
    Dim dataAdapterDrive As SqlDataAdapter
    Dim commandbuilderDrive As SqlCommandBuilder
    Private currpath As String = System.Environment.CurrentDirectory
    ' home-made code to save values for Restoring Data
    Private savDriveNo As String
    Private savDriveName As String
    Private savDriveChair As String
    Private savYTDTotal As String
    Private savLastYrTotal As String

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim msgRslt As Integer
        msgRslt = MessageBox.Show("Commit changes to database?", "WARNING!", MessageBoxButtons.YesNo)
        If msgRslt = DialogResult.Yes Then
            Try
                ' If Update fails the message is shown and the form stays open, so the unsaved
                ' changes are not lost.
                dataAdapterDrive.Update(driveDT)
            Catch ex As Exception
                MsgBox(ex.ToString)
                e.Cancel = True
            End Try
        End If
        connDonor.Close()
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' declare all the stuff
        connStr = "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=|DataDirectory|\DonorDB.mdf;Integrated Security=True;Connect Timeout=30"
        connDonor = New SqlConnection(connStr)
        Dim sqlSelectQry As String = "Select * from Drive"
        dataAdapterDrive = New SqlDataAdapter(sqlSelectQry, connDonor)
        ' The builder creates the insert, update and delete commands from the select, and it needs
        ' the primary key returned by that select.
        commandbuilderDrive = New SqlCommandBuilder(dataAdapterDrive)
        'load the table schema (including the primary key) into the datatable
        dataAdapterDrive.FillSchema(driveDT, SchemaType.Mapped)
        'populate DataTable
        dataAdapterDrive.Fill(driveDT)
        rowIndx = 0
        ' An empty Drive table leaves the boxes empty.
        If driveDT.Rows.Count > 0 Then
            Dim currRow As DataRow = driveDT.Rows(rowIndx)
            FillTextBoxes(currRow)
        End If
        ' The position is kept on the row at rowIndx so that the bound grid follows the current record.
        currMang = BindingContext.Item(driveDT)
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            ' A text that cannot be converted to its column's type throws on assignment, which
            ' goes to the outer catch. A new row exists only in the DataTable until Update is
            ' called.
            Dim currRow As DataRow = driveDT.NewRow
            currRow("driveno") = txtDriveNo.Text
            currRow("drivename") = txtDriveName.Text
            currRow("drivechair") = txtDriveChair.Text
            currRow("thisyear") = txtYTDTotal.Text
            currRow("lastyear") = txtLastYrTotal.Text
            Try
                ' A duplicate driveno breaks the primary key and throws here, so the duplicate
                ' message is shown.
                driveDT.Rows.Add(currRow)
            Catch ex As Exception
                MsgBox("Drive " & currRow("driveno") & " already exists. Add cancelled.")
            End Try
        Catch ex As Exception
            MsgBox("Invalid data. Add cancelled")
        End Try

    End Sub

    Public Sub FillTextBoxes(currRow As DataRow)
        ' fill the text box contents based on passed in row
        txtDriveNo.Text = currRow.Item("driveno")
        txtDriveName.Text = currRow.Item("drivename")
        txtDriveChair.Text = currRow.Item("drivechair")
        txtYTDTotal.Text = currRow.Item("thisyear")
        txtLastYrTotal.Text = currRow.Item("lastyear")
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        grdShow.DataSource = driveDT
    End Sub

    Private Sub btnChange_Click(sender As Object, e As EventArgs) Handles btnChange.Click
        ' update database with the changes held in the DataTable
        Try
            dataAdapterDrive.Update(driveDT)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' move cursor to first record if last record displayed, otherwise fetch next record
        Dim currRow As DataRow
        ' This wraps around. With 3 rows, Next from index 2 goes back to 0. A removed row stays in
        ' the table, marked deleted, until the database is updated, so Next steps over it.
        If currMang.Count = 0 Then Exit Sub
        Do
            If rowIndx < driveDT.Rows.Count - 1 Then
                rowIndx = rowIndx + 1
            Else
                rowIndx = 0
            End If
        Loop While driveDT.Rows(rowIndx).RowState = DataRowState.Deleted
        currMang.Position = BoundPosition(rowIndx)
        currRow = driveDT.Rows(rowIndx)
        FillTextBoxes(currRow)
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ClearFields()
    End Sub

    Private Sub ClearFields()
        txtDriveNo.Clear()
        txtDriveName.Clear()
        txtDriveChair.Clear()
        txtYTDTotal.Clear()
        txtLastYrTotal.Clear()
    End Sub

    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        Dim findValue As String = txtDriveNo.Text
        Try
            ' Find works only because FillSchema set the primary key on driveno. When no row
            ' matches it returns Nothing, and FillTextBoxes then throws, which is what reaches the
            ' "does not exist" message.
            Dim FoundRow As DataRow = driveDT.Rows.Find(findValue)
            rowIndx = driveDT.Rows.IndexOf(FoundRow)
            currMang.Position = BoundPosition(rowIndx)
            FillTextBoxes(FoundRow)
        Catch e1 As Exception
            MsgBox("Drive " & findValue & " does not exist")
        End Try
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Dim delValue As String = txtDriveNo.Text
        Try
            Dim FoundRow As DataRow = driveDT.Rows.Find(delValue)
            rowIndx = driveDT.Rows.IndexOf(FoundRow)
            currMang.Position = BoundPosition(rowIndx)
            FillTextBoxes(FoundRow)
            Dim msgRslt As Integer
            msgRslt = MessageBox.Show("Delete this record?", "WARNING!", MessageBoxButtons.YesNo)
            If msgRslt = DialogResult.Yes Then
                Try
                    ' Delete only marks the row. It leaves the database on the next Update.
                    driveDT.Rows.Find(delValue).Delete()
                    ClearFields()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
        Catch e1 As Exception
            MsgBox("Drive " & delValue & " does not exist")
        End Try
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim updValue As String = txtDriveNo.Text
        Dim rowSaved As Boolean = False
        Try
            Dim FoundRow As DataRow = driveDT.Rows.Find(updValue)
            rowIndx = driveDT.Rows.IndexOf(FoundRow)
            currMang.Position = BoundPosition(rowIndx)
            Dim msgRslt As Integer
            msgRslt = MessageBox.Show("Make changes to this record?", "WARNING!", MessageBoxButtons.YesNo)
            If msgRslt = DialogResult.Yes Then
                ' Save the row before editing so the catch can put all five columns back after a
                ' failed edit.
                SaveData(FoundRow)
                rowSaved = True
                driveDT.Rows(rowIndx).BeginEdit()
                ' Inside BeginEdit the key constraint is checked only at EndEdit, so changing
                ' driveno to another drive's number throws there and the catch restores the saved
                ' values.
                driveDT.Rows(rowIndx).Item("driveno") = txtDriveNo.Text
                driveDT.Rows(rowIndx).Item("drivename") = txtDriveName.Text
                driveDT.Rows(rowIndx).Item("drivechair") = txtDriveChair.Text
                driveDT.Rows(rowIndx).Item("thisyear") = txtYTDTotal.Text
                driveDT.Rows(rowIndx).Item("lastyear") = txtLastYrTotal.Text
                driveDT.Rows(rowIndx).EndEdit()
            End If
        Catch e1 As Exception
            ' Only a row whose values were all saved by this update is restored.
            If rowSaved Then
                RestoreData(rowIndx)
            End If
            MsgBox("Invalid data. Update cancelled")
        End Try
    End Sub


    Private Function BoundPosition(rowIndx As Int32) As Int32
        ' the bound list leaves out rows marked deleted, so only the others before rowIndx count
        BoundPosition = 0
        For i As Int32 = 0 To rowIndx - 1
            If driveDT.Rows(i).RowState <> DataRowState.Deleted Then BoundPosition += 1
        Next
    End Function

    Public Sub SaveData(currRow As DataRow)
        'save incoming row data in save values for later restore if needed
        savDriveNo = currRow("driveno")
        savDriveName = currRow("drivename")
        savDriveChair = currRow("drivechair")
        savYTDTotal = currRow("thisyear")
        savLastYrTotal = currRow("lastyear")
    End Sub

    Public Sub RestoreData(rowIndx)
        ' moves edited data back to data table to restore it
        driveDT.Rows(rowIndx).BeginEdit()
        driveDT.Rows(rowIndx).Item("driveno") = savDriveNo
        driveDT.Rows(rowIndx).Item("drivename") = savDriveName
        driveDT.Rows(rowIndx).Item("drivechair") = savDriveChair
        driveDT.Rows(rowIndx).Item("thisyear") = savYTDTotal
        driveDT.Rows(rowIndx).Item("lastyear") = savLastYrTotal
        driveDT.Rows(rowIndx).EndEdit()
    End Sub

End Class
