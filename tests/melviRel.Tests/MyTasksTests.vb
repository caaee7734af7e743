Option Strict Off
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>My Tasks from the main menu against the server stand-in: picker1's open tasks, their status, and the forms of
''' the records a task is about.</summary>
<Collection("WarehouseServer")>
Public Class MyTasksTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    Private ReadOnly Server As WarehouseServerFixture

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts signed in with
    ''' the picker account; a test that signs in as someone else does not carry that login into the
    ''' next test.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Login("picker1", "pick1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every open form except the splash is closed and disposed after each test, so the next
        ' test's Single lookups on OpenForms find only its own forms; ToList takes a snapshot
        ' first because closing a form changes Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not TypeOf x Is frmSplash).ToList()
            f.Close()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Main menu > My Tasks.</summary>
    Private Shared Function Open() As frmUserTaskList
        Dim menu As New frmMenu()
        menu.Show()
        Choose(menu, "My Tasks")
        ' Single makes the test fail if the menu entry opened no task list or more than one.
        Return Application.OpenForms.OfType(Of frmUserTaskList)().Single()
    End Function

    Private Shared Function Column(ByVal grid As DataGrid, ByVal name As String) As String()
        ' Reads the bound DataTable rather than the painted cells, so the values come in the
        ' table's row order, and the index of a name is the row index that CurrentRowIndex
        ' expects.
        Return CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r(name).ToString()).ToArray()
    End Function

    Private Function Task(ByVal name As String) As XElement
        ' Single requires exactly one task row with that name, so the status asserted is what the
        ' form stored, not what the grid shows.
        Return Server.Table("Tasks").Elements("Tasks").Single(Function(t) t.Element("TaskName").Value = name)
    End Function

    <Fact>
    Public Sub MyTasks_ListsTheOpenTasksAndSetsTheStatusChosen()
        Dim f As frmUserTaskList = Open()
        ' TASK-100 is completed; the rest by due date.
        Dim names As String() = Column(f.dgTaskList, "TaskName")
        Assert.DoesNotContain("TASK-100", names)
        ' The open tasks are ordered by due date, so TASK-101 must come before TASK-102; the
        ' completed TASK-100 must not appear at all.
        Assert.True(Array.IndexOf(names, "TASK-101") < Array.IndexOf(names, "TASK-102"))
        ' The Change Status button acts on the grid's current row, so the row is selected before
        ' the click.
        f.dgTaskList.CurrentRowIndex = Array.IndexOf(names, "TASK-102")
        Dim offered As String() = Nothing
        Dim onHold As Guid = New Guid("5a7a0000-0000-4000-8000-000000000003")
        ' Answer runs the click and hands the dialog titled Task Status List to the action while
        ' it is open; it returns the titles of the dialogs it saw, so the assert also proves that
        ' exactly one dialog opened.
        Assert.Equal(New String() {"Task Status List"}, CheckInOutTests.Answer(
            Sub() f.btnChangeStatus.PerformClick(), "Task Status List",
            New Action(Of Form)(Sub(d)
                Dim c As ComboBox = CType(d, frmDynamicInput).cmbEntry
                ' GetItemText gives the text the combo displays, so offered holds the status names
                ' in the order they are offered.
                offered = c.Items.Cast(Of Object)().Select(Function(i) c.GetItemText(i)).ToArray()
                c.SelectedValue = onHold
                ' The OK handler is called directly, so the value set on the combo is submitted
                ' without a real button click.
                CType(d, frmDynamicInput).btnOk_Click(Nothing, EventArgs.Empty)
            End Sub)).ToArray())
        Assert.Equal(New String() {"Open", "In Progress", "On Hold", "Completed"}, offered)
        Assert.Equal("On Hold", Task("TASK-102").Element("Status").Value)
        ' Reading the new status at the same index shows the grid was refreshed in place: a task
        ' put on hold keeps its row and its position.
        Assert.Equal("On Hold", Column(f.dgTaskList, "Status")(Array.IndexOf(names, "TASK-102")))

        ' Completed: the task leaves the list.
        f.dgTaskList.CurrentRowIndex = Array.IndexOf(names, "TASK-102")
        ' This overload of Answer takes a value for the dialog instead of an action; the value
        ' chosen here is the status the next asserts treat as completed.
        CheckInOutTests.Answer(Sub() f.btnChangeStatus.PerformClick(), "Task Status List", New Guid("5a7a0000-0000-4000-8000-000000000004"))
        Assert.NotNull(Task("TASK-102").Element("CompletedDate"))
        ' Once completed, the task gets a CompletedDate and its row leaves the grid; the remaining
        ' names keep their order.
        Assert.Equal(names.Where(Function(n) n <> "TASK-102").ToArray(), Column(f.dgTaskList, "TaskName"))
    End Sub

    <Fact>
    Public Sub MyTasks_DetailsOpenTheFormOfEachRecordWithItsNumber()
        Dim f As frmUserTaskList = Open()
        f.dgTaskList.CurrentRowIndex = Array.IndexOf(Column(f.dgTaskList, "TaskName"), "TASK-101")
        Dim opened As New List(Of Form)
        ' Task Details opens frmUserTaskItems for the selected task; every check on the items form
        ' runs inside the action while that form is open.
        CheckInOutTests.Answer(Sub() f.btnTaskDetail.PerformClick(), "Task Details",
            New Action(Of Form)(Sub(d)
                Dim items As frmUserTaskItems = CType(d, frmUserTaskItems)
                Assert.Equal("TASK-101", items.lblTaskName.Text)
                Assert.Equal("High", items.lblTaskPriority.Text)
                Assert.Equal(New String() {"PO-1001", "SO-1001"}, Column(items.dgTaskRelatedRecords, "DocNumber"))
                For i As Integer = 0 To 1
                    items.dgTaskRelatedRecords.CurrentRowIndex = i
                    items.btnOpenTaskItem.PerformClick()
                    ' The form the open button just created is taken as the last one in OpenForms,
                    ' so this relies on OpenForms listing forms in the order they were opened.
                    opened.Add(Application.OpenForms.Cast(Of Form)().Last())
                Next
            End Sub))
        Assert.Equal("PO-1001", CType(opened(0), frmPOReceive).DocNumber)
        ' Each related record opens the form of its kind (receiving for the PO, picking for the
        ' SO), with the record's document number passed in.
        Assert.Equal("SO-1001", CType(opened(1), frmPickOrder).DocNumber)

        ' A work order and a kit request.
        Dim wo As New frmUserTaskItems With {.TaskGUID = New Guid("16a50000-0000-4000-8000-000000000002")}
        ' The items form is built directly from a task key instead of through the list; by the
        ' asserts below, that task's two related records are a work order and a kit request.
        wo.Show()
        For i As Integer = 0 To 1
            wo.dgTaskRelatedRecords.CurrentRowIndex = i
            ' Dialogs.Run handles any dialog that opening a record raises, so the loop cannot
            ' block on a modal form.
            Dialogs.Run(Sub() wo.btnOpenTaskItem.PerformClick())
        Next
        Assert.Equal("WO-1001", Application.OpenForms.OfType(Of frmWorkOrder)().Single().WorkOrderName)
        ' The kit form receives the request number without a prefix, unlike the other record
        ' forms.
        Assert.Equal("1001", Application.OpenForms.OfType(Of frmBuildKits)().Single().RequestNumber)
    End Sub

    <Fact>
    Public Sub MyTasks_UserWithoutTasksCanNeitherOpenNorSetOne()
        ' Signing in again replaces the login the constructor made, so the list is loaded for a
        ' user who has no tasks.
        Login("clerk1", "clerk1")
        Dim f As frmUserTaskList = Open()
        Assert.Empty(Column(f.dgTaskList, "TaskName"))
        Assert.False(f.btnTaskDetail.Enabled)
        ' With an empty list no row can be current, so both buttons that act on a row are
        ' disabled.
        Assert.False(f.btnChangeStatus.Enabled)
    End Sub
End Class
