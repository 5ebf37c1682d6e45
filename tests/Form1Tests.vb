''' <summary>
''' Drives Form1 as a user would: each test opens the form through Open, fills its text boxes with
''' Type, clicks buttons with Press, and reads results back from the boxes and the grid. The
''' constructor deletes DonorDB.mdf, so the next SqlConnection the form builds remakes it from the
''' .sql file beside it, and each test starts from the same three drives. A shared MessageBoxes
''' answers every modal box with its current Answer and records the box's text. Tests set Answer
''' before pressing a button and compare the recorded list at the end. Open must run before any
''' helper that reads form.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly dbFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DonorDB.mdf")
    ''' <summary>
    ''' Yes is the default answer; a test changes Answer before the press whose box should get a
    ''' different one.
    ''' </summary>
    Private ReadOnly boxes As New MessageBoxes(DialogResult.Yes)
    Private form As Form1

    Public Sub New()
        ' File.Delete does nothing when the file is absent, so the first run needs no special
        ' case.
        IO.File.Delete(dbFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' form stays Nothing when a test never calls Open, hence the null-conditional.
        form?.Dispose()
        boxes.Dispose()
    End Sub

    Private Sub Open()
        ' Any earlier form is disposed before a new one is built, so tests that reopen to see what
        ' was written work on a single live form.
        form?.Dispose()
        form = New Form1()
        form.Show()
    End Sub

    Private Function Box(name As String) As String
        Return form.Controls(name).Text
    End Function

    ''' <summary>
    ''' With only a number given, just txtDriveNo is set, which is all Find and Remove read; giving
    ''' a name sets the other four boxes too.
    ''' </summary>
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
        ' PerformClick runs the Click handler before returning, and any modal box it opens is
        ' answered by the timer inside that box's own loop.
        CType(form.Controls(button), Button).PerformClick()
    End Sub

    Private Function GridDrives() As List(Of String)
        ' Presses btnShow first so the grid reflects the current table, then skips the new-row
        ' placeholder and joins number and name, giving e.g. "2 Summer Fair".
        Press("btnShow")
        Dim grid As DataGridView = form.Controls("grdShow")
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("driveno").Value) & " " & CStr(r.Cells("drivename").Value)).ToList()
    End Function

    Private Function GridDrive() As String
        Dim grid As DataGridView = form.Controls("grdShow")
        ' Reads the binding's current row rather than a selected cell, so it tells which drive the
        ' grid's position is on.
        Return CStr(CType(form.BindingContext(grid.DataSource).Current, DataRowView)("driveno"))
    End Function

    <Fact>
    Public Sub StartShowsDriveOne()
        Dim shownDrive As String = Nothing
        ' No answers the commit prompt shown on close, so the fresh database is left unchanged.
        boxes.Answer = DialogResult.No
        Dim closer As New Timer With {.Interval = 100, .Enabled = True}
        ' The entry point blocks in its message loop, so this timer fires inside it, reads the
        ' first Form1's drive name and closes it through BeginInvoke, letting the Tick handler
        ' return before the form shuts.
        AddHandler closer.Tick, Sub()
                                    For Each main As Form1 In Application.OpenForms.OfType(Of Form1).ToList()
                                        ' Stopped before the close so a later tick cannot pick up
                                        ' a form that is already closing.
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

    <Fact>
    Public Sub NextStepsThroughAndWrapsToTheFirst()
        Open()
        Press("btnNext")
        Assert.Equal("2", Box("txtDriveNo"))
        Press("btnNext")
        Press("btnNext")
        Assert.Equal("Spring Appeal", Box("txtDriveName"))
    End Sub

    <Fact>
    Public Sub NextAndFindKeepTheGridOnTheShownDriveAfterARemove()
        Open()
        Press("btnRemove")
        Press("btnShow")
        ' With drive 1 removed, Next cycles 2, 3, 2, 3, and the grid's current row must follow the
        ' boxes on every step.
        For Each shown As String In {"2", "3", "2", "3"}
            Press("btnNext")
            Assert.Equal(shown, Box("txtDriveNo"))
            Assert.Equal(shown, GridDrive())
        Next
        Type("2")
        Press("btnFind")
        Assert.Equal("2", GridDrive())
    End Sub

    <Fact>
    Public Sub AnEmptyDriveTableOpensAndNextHasNothingToShow()
        Open()
        ' Removes all three seeded drives; Change then writes the empty table, so the reopened
        ' form starts with no rows.
        For Each driveNo As String In {"1", "2", "3"}
            Type(driveNo)
            Press("btnRemove")
        Next
        Press("btnNext")
        Press("btnChange")
        Open()
        Press("btnNext")
        Assert.Equal("", Box("txtDriveNo"))
        Assert.Empty(GridDrives())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheBoxes()
        Open()
        Press("btnClear")
        For Each name As String In {"txtDriveNo", "txtDriveName", "txtDriveChair", "txtYTDTotal", "txtLastYrTotal"}
            Assert.Equal("", Box(name))
        Next
    End Sub

    <Fact>
    Public Sub AddPutsANewDriveInTheTable()
        Open()
        Type("7", "Winter Ball", "Dee Ray", "300", "250")
        Press("btnAdd")
        Assert.Contains("7 Winter Ball", GridDrives())
        Assert.Empty(boxes.Shown)
    End Sub

    <Fact>
    Public Sub AddRefusesAnExistingNumberAndBadData()
        Open()
        ' Drive 2 is in the seed data, so this Add is refused; the next one fails on the
        ' non-numeric total "lots".
        Type("2", "Copy", "Eve", "1", "1")
        Press("btnAdd")
        Type("8", "Bad", "Eve", "lots", "1")
        Press("btnAdd")
        Assert.Equal({"Drive 2 already exists. Add cancelled.", "Invalid data. Add cancelled"}, boxes.Shown)
        Assert.Equal({"1 Spring Appeal", "2 Summer Fair", "3 Autumn Gala"}, GridDrives())
    End Sub

    <Fact>
    Public Sub FindShowsTheDriveOrSaysItDoesNotExist()
        Open()
        Type("3")
        Press("btnFind")
        Assert.Equal("Carla Diaz", Box("txtDriveChair"))
        Type("42")
        Press("btnFind")
        Assert.Equal({"Drive 42 does not exist"}, boxes.Shown)
    End Sub

    <Fact>
    Public Sub RemoveAsksThenTakesTheDriveOut()
        Open()
        Type("2")
        ' No leaves drive 2 in the boxes; the following Yes removes it and blanks them.
        boxes.Answer = DialogResult.No
        Press("btnRemove")
        Assert.Equal("Summer Fair", Box("txtDriveName"))
        boxes.Answer = DialogResult.Yes
        Press("btnRemove")
        Assert.Equal("", Box("txtDriveName"))
        Type("42")
        Press("btnRemove")
        Assert.Equal({"Delete this record?", "Delete this record?", "Drive 42 does not exist"}, boxes.Shown)
        Assert.Equal({"1 Spring Appeal", "3 Autumn Gala"}, GridDrives())
    End Sub

    <Fact>
    Public Sub UpdateChangesTheRow()
        Open()
        Type("2")
        Press("btnFind")
        form.Controls("txtDriveName").Text = "Summer Party"
        Press("btnUpdate")
        Assert.Equal({"Make changes to this record?"}, boxes.Shown)
        Assert.Equal({"1 Spring Appeal", "2 Summer Party", "3 Autumn Gala"}, GridDrives())
    End Sub

    <Fact>
    Public Sub UpdateWithBadDataKeepsTheOldValues()
        Open()
        Type("3", "Renamed", "Zed", "none", "5")
        Press("btnUpdate")
        Assert.Equal({"Make changes to this record?", "Invalid data. Update cancelled"}, boxes.Shown)
        Press("btnFind")
        Assert.Equal({"Autumn Gala", "Carla Diaz", "2200", "2050.25"}, {Box("txtDriveName"), Box("txtDriveChair"), Box("txtYTDTotal"), Box("txtLastYrTotal")})
    End Sub

    <Fact>
    Public Sub UpdateThatCannotSaveTheRowLeavesItAsItWas()
        Open()
        Type("3", "Autumn Ball", "Carla Diaz", "2200", "2050.25")
        Press("btnUpdate")
        Press("btnShow")
        Dim grid As DataGridView = form.Controls("grdShow")
        ' Row 1 holds drive 2; an empty chair there makes the next Update of drive 2 fail, and the
        ' assertion checks the row still shows the blank chair.
        grid.Rows(1).Cells("drivechair").Value = DBNull.Value
        Type("2", "Summer Fair", "Bob Grant", "800.5", "950")
        Press("btnUpdate")
        Assert.Equal("Invalid data. Update cancelled", boxes.Shown.Last())
        Assert.Equal({"2", "Summer Fair", "", "800.5", "950"}, grid.Rows(1).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString()))
    End Sub

    <Fact>
    Public Sub ChangeTheDatabaseWritesAddedEditedAndRemovedDrives()
        Open()
        Type("7", "Winter Ball", "Dee Ray", "300", "250")
        Press("btnAdd")
        Type("1", "Spring Dance", "Ann Lee", "1500", "1200")
        Press("btnUpdate")
        Type("2")
        Press("btnRemove")
        Press("btnChange")
        Open()
        Assert.Equal({"1 Spring Dance", "3 Autumn Gala", "7 Winter Ball"}, GridDrives())
    End Sub

    <Fact>
    Public Sub CloseWritesTheChangesOnlyWhenAskedTo()
        Open()
        ' Whole file bytes are compared, so answering No must leave the file untouched.
        Dim before As Byte() = IO.File.ReadAllBytes(dbFile)
        Type("2")
        Press("btnRemove")
        boxes.Answer = DialogResult.No
        form.Close()
        Assert.Equal(before, IO.File.ReadAllBytes(dbFile))
        boxes.Answer = DialogResult.Yes
        Open()
        Type("2")
        Press("btnRemove")
        form.Close()
        Open()
        Assert.Equal({"1 Spring Appeal", "3 Autumn Gala"}, GridDrives())
        Assert.Equal({"Delete this record?", "Commit changes to database?", "Delete this record?", "Commit changes to database?"}, boxes.Shown)
    End Sub

    <Fact>
    Public Sub CloseStaysOpenWhenTheChangesCannotBeWritten()
        Open()
        ' The first form is kept alive while a second form on the same file removes drive 2 and
        ' writes it. The first then removes drive 2 from its own loaded copy, so writing on close
        ' raises DBConcurrencyException and the form must stay open.
        Dim first As Form1 = form
        form = Nothing
        Open()
        Type("2")
        Press("btnRemove")
        Press("btnChange")
        form.Dispose()
        form = first
        Type("2")
        Press("btnRemove")
        form.Close()
        Assert.StartsWith("System.Data.DBConcurrencyException", boxes.Shown.Last())
        Assert.False(form.IsDisposed)
    End Sub
End Class
