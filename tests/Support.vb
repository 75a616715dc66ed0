Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: a fresh asdpark.mdb in the programs' folder, SQL against it, the
''' culture that VellaRel's start sets, and answers to the modal boxes that the code opens.</summary>
Public Module Support
    Public ReadOnly Folder As String = Application.StartupPath
    Public ReadOnly DbFile As String = Path.Combine(Folder, "asdpark.mdb")

    ''' <summary>Makes asdpark.mdb anew from the shipped schema, sets the program's culture and
    ''' loads SysInfo from the new file, as frmMain's start does.</summary>
    Public Sub NewDatabase(ParamArray setup() As String)
        Dim culture As New CultureInfo("zh-CN")
        culture.DateTimeFormat.ShortDatePattern = "yyyy-MM-dd"
        culture.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        CultureInfo.DefaultThreadCurrentCulture = culture
        Threading.Thread.CurrentThread.CurrentCulture = culture
        SqliteConnection.ClearAllPools()
        File.Delete(DbFile)
        Directory.CreateDirectory(Path.Combine(Folder, "backup"))
        Sql(File.ReadAllText(Path.Combine(Folder, "asdpark.sql")))
        For Each s As String In setup
            Sql(s)
        Next
        VellaRel.modSys.isAdmin = False
        Assert.True(VellaRel.modSys.GetSysInfo())
    End Sub

    ''' <summary>Runs SQL against asdpark.mdb and gives the rows it returns.</summary>
    Public Function Sql(ByVal text As String) As List(Of Object())
        Dim rows As New List(Of Object())
        Using cn As New SqliteConnection("Data Source=" & DbFile & ";Default Timeout=30")
            cn.Open()
            Using cmd As New SqliteCommand(text, cn), r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    rows.Add(row)
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>The first value of the first row.</summary>
    Public Function Scalar(ByVal text As String) As Object
        Return Sql(text)(0)(0)
    End Function

    ''' <summary>Starts frmMain as the program does, behind its licence prompt, which is refused;
    ''' its load and its first status tick run, and that tick closes it.</summary>
    Public Function RunMainUntilClosed(Optional ByVal beforeTick As Action(Of VellaRel.frmMain) = Nothing) As VellaRel.frmMain
        Dim main As New VellaRel.frmMain
        Answering(Sub()
                      main.Show()
                      If beforeTick IsNot Nothing Then beforeTick(main)
                      Pump(Function() main.IsDisposed)
                  End Sub)
        Assert.True(main.IsDisposed)
        VellaRel.modDataIN.isThreadOut = False
        Return main
    End Function

    ''' <summary>Waits up to 10 s for a condition, such as a row that a handset thread writes, while
    ''' the forms' timers run.</summary>
    Public Sub Pump(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        While Not condition()
            If Now > until Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Picks a grid row as a click on its content does: the row is selected and the grid
    ''' raises CellClick and CellContentClick.</summary>
    Public Sub PickRow(ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(0)
        grid.Rows(row).Selected = True
        For Each raise As String In {"OnCellClick", "OnCellContentClick"}
            GetType(DataGridView).GetMethod(raise, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, row)})
        Next
    End Sub

    ''' <summary>A form's control or menu item by its designer name, for the forms that a test
    ''' takes by name.</summary>
    Public Function Member(ByVal form As Form, ByVal name As String) As Object
        Return form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>The values of one grid column, top to bottom.</summary>
    Public Function Column(ByVal grid As DataGridView, ByVal index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(index).Value.ToString()).ToArray()
    End Function

    ''' <summary>Runs the action while a timer on this thread answers each modal box it opens (not
    ''' the program's own dialogs): message boxes with Yes, the input box with the given text, and a
    ''' file dialog with the given file name. Gives the texts of the boxes, in order.</summary>
    Public Function Answering(ByVal action As Action, Optional ByVal input As String = "", Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not f.Modal OrElse f.IsDisposed Then Continue For
                    Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim dialog = TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), FileDialog)
                    If text IsNot Nothing Then
                        seen.Add(CStr(text.GetValue(f)))
                        f.DialogResult = DialogResult.Yes
                    ElseIf dialog IsNot Nothing Then
                        seen.Add(f.Text)
                        dialog.FileName = fileName
                        f.DialogResult = DialogResult.OK
                    ElseIf f.GetType().Assembly IsNot GetType(VellaRel.frmMain).Assembly Then
                        seen.Add(String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                        For Each t As TextBox In f.Controls.OfType(Of TextBox)()
                            t.Text = input
                        Next
                        f.DialogResult = DialogResult.OK
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function
End Module
