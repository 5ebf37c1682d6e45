Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly dbFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DonorDB.mdf")
    Private ReadOnly boxes As New MessageBoxes(DialogResult.Yes)
    Private form As Form1

    Public Sub New()
        IO.File.Delete(dbFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        boxes.Dispose()
    End Sub

    Private Sub Open()
        form?.Dispose()
        form = New Form1()
        form.Show()
    End Sub

    Private Function Box(name As String) As String
        Return form.Controls(name).Text
    End Function

    Private Sub Type(driveNo As String, Optional name As String = Nothing, Optional chair As String = Nothing, Optional thisYear As String = Nothing, Optional lastYear As String = Nothing)
        form.Controls("txtDriveNo").Text = driveNo
        If name IsNot Nothing Then
            form.Controls("txtDriveName").Text = name
            form.Controls("txtDriveChair").Text = chair
            form.Controls("txtYTDTotal").Text = thisYear
            form.Controls("txtLastYrTotal").Text = lastYear
        End If
    End Sub

    Private Sub Press(button As String)
        CType(form.Controls(button), Button).PerformClick()
    End Sub

    Private Function GridDrives() As List(Of String)
        Press("btnShow")
        Dim grid As DataGridView = form.Controls("grdShow")
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("driveno").Value) & " " & CStr(r.Cells("drivename").Value)).ToList()
    End Function

    <Fact>
    Public Sub StartShowsDriveOne()
        Dim shownDrive As String = Nothing
        boxes.Answer = DialogResult.No
        Dim closer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    For Each main As Form1 In Application.OpenForms.OfType(Of Form1).ToList()
                                        closer.Stop()
                                        shownDrive = main.Controls("txtDriveName").Text
                                        main.BeginInvoke(New Action(AddressOf main.Close))
                                    Next
                                End Sub
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        closer.Dispose()
        Assert.Equal("Spring Appeal", shownDrive)
        Assert.Equal({"Commit changes to database?"}, boxes.Shown)
    End Sub
End Class
