Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Imports MySql.Data.MySqlClient

''' <summary>Every test class joins this collection: they run one at a time against one program.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramClose)
End Class

''' <summary>Closes the main window after the last test, on the program's thread, so that it ends.</summary>
Public Class ProgramClose
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        If uiThread Is Nothing Then Return
        Run(Sub() Forms.Form1.Close())
        uiThread.Join()
    End Sub
End Class

''' <summary>
''' Starts the program once through its own entry point on one UI thread, runs each test's steps on
''' that thread, and answers the modal dialogs that the program opens.
''' </summary>
Public Module Harness
    ''' <summary>Replies to the next dialogs: a DialogResult for a message box, a folder for a save dialog.</summary>
    Public ReadOnly Answers As New Queue(Of Object)
    ''' <summary>The text of each message box shown during the current steps.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Other modal forms shown, each closed once seen.</summary>
    Public ReadOnly Dialogs As New List(Of Form)
    Private ReadOnly ready As New ManualResetEvent(False)
    Private ReadOnly seen As New HashSet(Of Form)
    Private marshal As Control
    Friend uiThread As Thread

    Friend ReadOnly Property Forms As CobrosGo.My.MyProject.MyForms
        Get
            Return CobrosGo.My.MyProject.Forms
        End Get
    End Property

    Public Sub Run(steps As Action)
        If marshal Is Nothing Then
            uiThread = New Thread(AddressOf StartProgram) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
            ready.WaitOne()
        End If
        Messages.Clear()
        Dim failure As Exception = Nothing
        marshal.Invoke(Sub()
                           Try
                               steps()
                           Catch ex As Exception
                               failure = ex
                           End Try
                       End Sub)
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub StartProgram()
        marshal = New Control()
        marshal.CreateControl()
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
        GetType(CobrosGo.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is CobrosGo.Form1 AndAlso f.Visible Then ready.Set()
            If Not f.Visible OrElse Not f.Modal OrElse seen.Contains(f) Then Continue For
            seen.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is DialogResult, CType(Answers.Dequeue(), DialogResult), DialogResult.OK)
            ElseIf TypeOf f.AcceptButton Is Button AndAlso Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is String Then
                Dim name = AllControls(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*."))
                name.Text = IO.Path.Combine(CStr(Answers.Dequeue()), name.Text)
                CType(f.AcceptButton, Button).PerformClick()
            Else
                Dialogs.Add(f)
                f.Close()
            End If
        Next
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Makes the row whose cell in the given column holds the value the current row.</summary>
    Public Function SelectRow(grid As DataGridView, column As Integer, value As String) As DataGridViewRow
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = value)
        grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Return row
    End Function

    Public Function Column(grid As DataGridView, index As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToList()
    End Function

    ''' <summary>Raises the control's protected On... event method, as a user's double-click does.</summary>
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>The first cells of a row, as text, joined by spaces.</summary>
    Public Function Line(row As DataGridViewRow, cells As Integer) As String
        Return String.Join(" ", row.Cells.Cast(Of DataGridViewCell).Take(cells).Select(Function(c) CStr(c.Value)))
    End Function

    ''' <summary>Double-clicks a company in the main list, as the user opens its detail.</summary>
    Public Function OpenDetail(base As String) As CobrosGo.scrDetalle
        Dim row = SelectRow(Forms.Form1.dgvEmpresas, 1, base)
        Raise(Forms.Form1.dgvEmpresas, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, row.Index))
        Return Forms.scrDetalle
    End Function

    ''' <summary>First value of a config_conta query, as text, or Nothing.</summary>
    Public Function Sql(query As String, ParamArray values() As Object) As String
        Using con As New MySqlConnection("server=localhost;user id=root;password=YOUR_MYSQL_PASSWORD;database=config_conta")
            con.Open()
            Dim cmd As New MySqlCommand(query, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@" & i, values(i))
            Next
            Dim result = cmd.ExecuteScalar()
            Return If(result Is Nothing OrElse IsDBNull(result), Nothing, result.ToString())
        End Using
    End Function

    ''' <summary>Runs a statement on a stand-in company database.</summary>
    Public Sub Firebird(base As String, statement As String)
        Using con As New FbConnection("data source=localhost;user id=sysdba;password=YOUR_FIREBIRD_PASSWORD;database=C:/Microsip datos/" & base & ".FDB")
            con.Open()
            Call New FbCommand(statement, con).ExecuteNonQuery()
        End Using
    End Sub
End Module
