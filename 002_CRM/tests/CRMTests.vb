' Drives frmMain as a user does; each modal dialog (frmDetails, a message box) is answered by the
' next step queued in Steps, run by a timer inside the dialog's own message loop.
Public Class CRMTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own random temp folder and, through the constructor, its own copy of
    ''' crm.mdb, so no test sees another's rows.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Steps are consumed in order, one for each modal dialog that becomes the newest open form.
    ''' </summary>
    Private ReadOnly Steps As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Holds the text of every answered message box, in the order shown, for tests to compare.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' The timer's ticks arrive through whatever message loop is running, including the loop of a
    ''' modal dialog, so it keeps working while PerformClick is blocked in ShowDialog.
    ''' </summary>
    Private WithEvents Ticker As New Timer With {.Interval = 50, .Enabled = True}
    ''' <summary>
    ''' Only the most recently handled dialog is remembered, so a dialog gets a further step once
    ''' another dialog opened over it has been handled, such as frmDetails after its message box
    ''' closes.
    ''' </summary>
    Private LastDialog As Form
    Private Main As frmMain

    Public Sub New()
        Directory.CreateDirectory(Folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "crm.mdb"), Path.Combine(Folder, "crm.mdb"))
        ' frmMain, Seed and Rows all open crm.mdb by a relative path, so they resolve to the copy
        ' in Folder.
        Environment.CurrentDirectory = Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
        If Main IsNot Nothing Then Main.Dispose()
        ' Moves the current directory out of Folder before that folder is deleted.
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Folder, True)
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        ' Application.OpenForms keeps forms in the order they opened, so the last one is the
        ' newest dialog.
        Dim Top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        ' When frmMain is the only form, the newest dialog was already handled, or no step is
        ' left, the tick does nothing; a dialog with no step left stays open.
        If Not Top.Modal OrElse Top Is LastDialog OrElse Steps.Count = 0 Then Exit Sub
        ' Recorded before the step runs, so the next ticks skip this dialog while its step is
        ' still pending.
        LastDialog = Top
        ' Run after this tick returns, so that the timer ticks again in any dialog that the step opens.
        Top.BeginInvoke(Steps.Dequeue(), Top)
    End Sub

    ' Queues the steps for one dialog each; a message box's text goes into Messages, and the box
    ' closes with Answer.
    Private Sub Expect(ByVal ParamArray Dialogs() As Action(Of Form))
        ' Queue order must match the order in which the dialogs will open, since each tick takes
        ' only the next step.
        For Each Dialog In Dialogs
            Steps.Enqueue(Dialog)
        Next
    End Sub

    Private Function Answer(ByVal Result As DialogResult) As Action(Of Form)
        Return Sub(Box)
                   ' A message box runs as a modal Form whose non-public msgbox_text field holds
                   ' its text; setting DialogResult then closes it with that answer.
                   Messages.Add(CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                   Box.DialogResult = Result
               End Sub
    End Function

    Private Function Details(ByVal Act As Action(Of frmDetails)) As Action(Of Form)
        ' If a message box opens where frmDetails is expected, DirectCast throws instead of acting
        ' on the wrong dialog.
        Return Sub(Dialog) Act(DirectCast(Dialog, frmDetails))
    End Function

    Private Sub Seed(ByVal ParamArray Casos() As String)
        ' Each case is "Caso|Nombre|Apellidos|Descripcion"; a missing Descripcion is stored as Null.
        Using Connection As New SqliteConnection("Data Source=crm.mdb")
            Connection.Open()
            For Each Caso In Casos
                ' The four ? placeholders are bound by position, and ID is left to the database.
                Using Insert As New SqliteCommand("insert into Casos (Caso, Nombre, Apellidos, Descripcion) values (?, ?, ?, ?)", Connection)
                    ' "Avería|Zoe|Ruiz|" splits into four values, the last being an empty string,
                    ' while "Factura|Ana|López" gives three, and only then is a Null added.
                    For Each Value In Caso.Split("|"c)
                        Insert.Parameters.Add(New SqliteParameter With {.Value = Value})
                    Next
                    If Insert.Parameters.Count = 3 Then Insert.Parameters.Add(New SqliteParameter With {.Value = DBNull.Value})
                    Insert.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Private Function Rows() As String
        Dim Text As New List(Of String)
        ' Ordered by ID, so the expected strings list rows in the order they were inserted.
        Using Connection As New SqliteConnection("Data Source=crm.mdb"), Query As New SqliteCommand("select ID, Caso, Nombre, Apellidos, Descripcion from Casos order by ID", Connection)
            Connection.Open()
            Using Reader = Query.ExecuteReader()
                While Reader.Read()
                    ' Joining turns a Null into an empty string, just like an empty text, so
                    ' "2|Alta|Bea||Nota" covers either for Apellidos.
                    Text.Add(String.Join("|", Reader(0), Reader(1), Reader(2), Reader(3), Reader(4)))
                End While
            End Using
        End Using
        Return String.Join(";", Text)
    End Function

    Private Sub Start()
        Main = New frmMain
        Main.Show()
    End Sub

    Private Function Listed() As String
        ' Each entry is Nombre and Apellidos joined by two spaces, as the expected strings show.
        Return String.Join(";", Main.lstMain.Items.Cast(Of String))
    End Function

    Private Sub Edit(ByVal Index As Integer)
        Main.lstMain.SelectedIndex = Index
        ' PerformClick returns only after the modal frmDetails closes, so the check below proves
        ' every queued step was used.
        Main.cmdDetails.PerformClick()
        Assert.Empty(Steps)
    End Sub

    <Fact>
    Public Sub Start_ListsTheCasesSortedWithTheFirstSelected()
        Start()
        ' With no rows, nothing is selected and Details stays disabled.
        Assert.Equal(-1, Main.lstMain.SelectedIndex)
        Assert.False(Main.cmdDetails.Enabled)
        Main.Dispose()

        ' Ana's Descripcion is Null; a load error would be answered and listed in Messages.
        Seed("Avería|Zoe|Ruiz|", "Factura|Ana|López", "Queja|Marta|Gil|")
        ' Queued so that a load error box would be answered rather than block the test.
        Expect(Answer(DialogResult.OK))
        Start()
        Assert.Empty(Messages)
        ' Seeded as Zoe, Ana, Marta, but listed sorted by name.
        Assert.Equal("Ana  López;Marta  Gil;Zoe  Ruiz", Listed())
        Assert.Equal(0, Main.lstMain.SelectedIndex)
        Assert.True(Main.cmdDetails.Enabled)
    End Sub

    <Fact>
    Public Sub Start_WithoutTheDatabase_ShowsTheErrorAndAnEmptyList()
        ' The connection opens with FailIfMissing, so a missing file gives an error box.
        File.Delete("crm.mdb")
        Expect(Answer(DialogResult.OK))
        Start()
        Assert.NotEqual("", Messages.Single())
        Assert.Equal(0, Main.lstMain.Items.Count)
        Assert.False(Main.cmdDetails.Enabled)
        ' The failed open must not create an empty database.
        Assert.False(File.Exists("crm.mdb"))
    End Sub

    <Fact>
    Public Sub NewCase_InsertsTheRowWithItsIdAndSelectsItsEntry()
        Seed("Avería|Zoe|Ruiz|")
        Start()
        ' The second Guardar updates the row that the first inserted, by the ID it got.
        Expect(Details(Sub(Dialog)
                           Dialog.txtTitulo.Text = "Alta"
                           Dialog.txtNombre.Text = "Bea"
                           Dialog.cmdSave.PerformClick()
                           Dialog.txtDescripcion.Text = "Nota"
                           Dialog.cmdSave.PerformClick()
                           Dialog.OKButton.PerformClick()
                       End Sub))
        Main.cmdNew.PerformClick()
        Assert.Empty(Steps)
        ' The first save inserted ID 2 and the second save wrote Nota to that same row.
        Assert.Equal("1|Avería|Zoe|Ruiz|;2|Alta|Bea||Nota", Rows())
        ' The empty Apellidos leaves "Bea  ", which sorts before Zoe and becomes the selected
        ' entry 0.
        Assert.Equal("Bea  ;Zoe  Ruiz", Listed())
        Assert.Equal(0, Main.lstMain.SelectedIndex)
    End Sub

    <Fact>
    Public Sub EditCase_UpdatesTheRowAndResortsItsEntry()
        Seed("Avería|Zoe|Ruiz|Nota", "Factura|Bea|López|")
        Start()
        Expect(Details(Sub(Dialog)
                           Assert.Equal({"Avería", "Zoe", "Ruiz", "Nota"}, {Dialog.txtTitulo.Text, Dialog.txtNombre.Text, Dialog.txtApellidos.Text, Dialog.txtDescripcion.Text})
                           ' Guardar is disabled until a field changes.
                           Assert.False(Dialog.cmdSave.Enabled)
                           Dialog.txtNombre.Text = "Ana"
                           Assert.True(Dialog.cmdSave.Enabled)
                           Dialog.cmdSave.PerformClick()
                           Dialog.OKButton.PerformClick()
                       End Sub))
        Edit(1)
        Assert.Equal("1|Avería|Ana|Ruiz|Nota;2|Factura|Bea|López|", Rows())
        Assert.Equal("Ana  Ruiz;Bea  López", Listed())
        ' After the rename to Ana, the entry resorts to the top and the selection follows it.
        Assert.Equal(0, Main.lstMain.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Save_WithoutTituloOrAnyName_AsksForTheDataAndWritesNothing()
        Seed("Avería|Zoe|Ruiz|")
        Start()
        Expect(Details(Sub(Dialog)
                           ' A blank-only Titulo is refused like an empty one.
                           Dialog.txtTitulo.Text = " "
                           Dialog.cmdSave.PerformClick()
                       End Sub),
               Answer(DialogResult.OK),
               Details(Sub(Dialog)
                           Dialog.txtTitulo.Text = "Avería"
                           ' With Titulo present but both Nombre and Apellidos empty, the data is
                           ' still refused.
                           Dialog.txtNombre.Text = ""
                           Dialog.txtApellidos.Text = ""
                           Dialog.cmdSave.PerformClick()
                       End Sub),
               Answer(DialogResult.OK),
               Details(Sub(Dialog) Dialog.CancelButton_Renamed.PerformClick()),
               Answer(DialogResult.No))
        Edit(0)
        Assert.Equal({"Introduzca los datos necesarios", "Introduzca los datos necesarios", "¿Desea guardar los cambios?"}, Messages)
        Assert.Equal("1|Avería|Zoe|Ruiz|", Rows())
        Assert.Equal("Zoe  Ruiz", Listed())
    End Sub

    <Fact>
    Public Sub Salir_ClosesTheProgram()
        Start()
        Main.cmdExit.PerformClick()
        ' Salir closes frmMain, which disposes it.
        Assert.True(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub Details_OpensEachEntrysOwnCase_AfterANewCaseSortsFirst()
        ' Loaded by Nombre as SQLite orders it, which differs from the list's order.
        Seed("Uno|Carlos|Gil|", "Dos|beto|Gil|", "Tres|Álvaro|Gil|")
        Start()
        Expect(Details(Sub(Dialog)
                           Dialog.txtTitulo.Text = "Cuatro"
                           Dialog.txtNombre.Text = "Aarón"
                           Dialog.txtApellidos.Text = "Gil"
                           Dialog.cmdSave.PerformClick()
                           Dialog.OKButton.PerformClick()
                       End Sub))
        Main.cmdNew.PerformClick()
        ' The list sorts accents and case together: Aarón, Álvaro, beto, Carlos.
        Assert.Equal("Aarón  Gil;Álvaro  Gil;beto  Gil;Carlos  Gil", Listed())
        Dim Opened As New List(Of String)
        For Index = 0 To 3
            Expect(Details(Sub(Dialog)
                               Opened.Add(Dialog.txtTitulo.Text)
                               Dialog.CancelButton_Renamed.PerformClick()
                           End Sub))
            Edit(Index)
        Next
        ' Each entry opens its own case even though the new case was inserted at the top.
        Assert.Equal({"Cuatro", "Tres", "Dos", "Uno"}, Opened)

        ' An edited case keeps its place in mCasos, so it opens with its edits and saves by its ID.
        Expect(Details(Sub(Dialog)
                           Dialog.txtNombre.Text = "Zacarías"
                           Dialog.cmdSave.PerformClick()
                           Dialog.OKButton.PerformClick()
                       End Sub))
        ' Entry 2 is beto's case Dos; renamed Zacarías, it moves to the end of the list, entry 3.
        Edit(2)
        Expect(Details(Sub(Dialog)
                           Opened.Add(Dialog.txtTitulo.Text & " " & Dialog.txtNombre.Text)
                           Dialog.CancelButton_Renamed.PerformClick()
                       End Sub))
        Edit(3)
        Assert.Equal("Dos Zacarías", Opened.Last())
        ' Only row 2 changed; the edit was saved by its ID.
        Assert.Equal("1|Uno|Carlos|Gil|;2|Dos|Zacarías|Gil|;3|Tres|Álvaro|Gil|;4|Cuatro|Aarón|Gil|", Rows())
    End Sub

    <Fact>
    Public Sub Closing_WithUnsavedEdits_AsksAndYesSaves()
        Seed("Avería|Zoe|Ruiz|")
        Start()
        ' Cancel keeps the dialog open, and so does Yes when the save fails; No closes
        ' without saving in Save_WithoutTituloOrAnyName_AsksForTheDataAndWritesNothing.
        Expect(Details(Sub(Dialog)
                           Dialog.txtNombre.Text = "Ana"
                           Dialog.OKButton.PerformClick()
                       End Sub),
               Answer(DialogResult.Cancel),
               Details(Sub(Dialog)
                           Dialog.txtTitulo.Text = ""
                           Dialog.OKButton.PerformClick()
                       End Sub),
               Answer(DialogResult.Yes),
               Answer(DialogResult.OK),
               Details(Sub(Dialog)
                           Dialog.txtTitulo.Text = "Queja"
                           Dialog.OKButton.PerformClick()
                       End Sub),
               Answer(DialogResult.Yes))
        ' Cancel keeps the dialog open. Yes with an empty Titulo fails, and after its error box
        ' the dialog is still open. Yes with Titulo Queja then saves and closes.
        Edit(0)
        Assert.Equal({"¿Desea guardar los cambios?", "¿Desea guardar los cambios?", "Introduzca los datos necesarios", "¿Desea guardar los cambios?"}, Messages)
        Assert.Equal("1|Queja|Ana|Ruiz|", Rows())
        Assert.Equal("Ana  Ruiz", Listed())
    End Sub
End Class
