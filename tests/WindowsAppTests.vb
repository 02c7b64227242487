' Each test runs the window in a fresh current directory that holds only Blank.mdb, and clicks its
' buttons as a user would. No path here may reach a MessageBox: nobody is there to close it.
Public Class WindowsAppTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own window; the constructor builds it and Dispose closes it.
    ''' </summary>
    Private m_app As WindowsApp

    Public Sub New()
        ' A random folder under the temp path, made current before the window is built, so
        ' relative names such as Access.mdb in CountRows resolve there and no test sees another's
        ' database.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Blank.mdb"), Path.Combine(folder, "Blank.mdb"))
        Directory.SetCurrentDirectory(folder)
        m_app = New WindowsApp()
        m_app.Show()
    End Sub

    ''' <summary>
    ''' Only the window is closed; the temporary folder and its files stay on disk.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_app.Close()
    End Sub

    ''' <summary>
    ''' The string indexer of Controls finds only controls placed directly on the form, matched by
    ''' their Name.
    ''' </summary>
    Private Sub Click(ByVal name As String)
        CType(m_app.Controls(name), Button).PerformClick()
    End Sub

    Private Sub Enter(ByVal userName As String, ByVal waveformName As String, ByVal shape As String)
        m_app.Controls("UserNameTextBox").Text = userName
        m_app.Controls("WaveformNameTextBox").Text = waveformName
        CType(m_app.Controls("ShapeComboBox"), ComboBox).SelectedItem = shape
    End Sub

    ' Counts the rows of table Data in Access.mdb, read apart from the program; throws if there is no such table.
    Private Function CountRows() As Long
        Using connection As New SqliteConnection("Data Source=Access.mdb;FailIfMissing=True")
            connection.Open()
            Using command As SqliteCommand = connection.CreateCommand()
                command.CommandText = "SELECT COUNT(*) FROM Data"
                ' COUNT(*) comes back boxed as a 64-bit integer, hence Long.
                Return CLng(command.ExecuteScalar())
            End Using
        End Using
    End Function

    <Fact>
    Public Sub StartListsTheSixShapesSortedWithTheFirstSelected()
        Dim shapes As ComboBox = CType(m_app.Controls("ShapeComboBox"), ComboBox)
        ' The expected order is alphabetical, not the declaration order of FunctionType, which
        ' starts with Square.
        Assert.Equal(New String() {"Cosine", "Pulse", "Ramp", "Sine", "Square", "Triangle"}, shapes.Items.Cast(Of String)().ToArray())
        Assert.Equal(0, shapes.SelectedIndex)
    End Sub

    <Fact>
    Public Sub CalculateShowsTheRmsOfTheSelectedShape()
        Enter("", "", "Sine")
        Click("CalculateButton")
        ' One full sine period over 1000 evenly spaced samples has mean square 0.5, so RMS is
        ' about 0.707107; the square wave is always ±1, so its RMS is 1. Both are checked to 6
        ' decimal places.
        Assert.Equal(Math.Sqrt(0.5), Double.Parse(m_app.Controls("RmsTextBox").Text), 6)
        Enter("", "", "Square")
        Click("CalculateButton")
        Assert.Equal(1.0, Double.Parse(m_app.Controls("RmsTextBox").Text), 6)
    End Sub

    <Fact>
    Public Sub ReinitializeMakesAnEmptyTableDataAlsoOverAReadOnlyFile()
        Click("InitDatabaseButton")
        Enter("ann", "first", "Pulse")
        Click("AppendTableButton")
        ' Marking the file read-only before the second initialize checks that initializing still
        ' ends with table Data present and empty.
        File.SetAttributes("Access.mdb", FileAttributes.ReadOnly)
        Click("InitDatabaseButton")
        Assert.Equal(0L, CountRows())
    End Sub

    <Fact>
    Public Sub AppendedEntriesAllComeBackInView()
        Click("InitDatabaseButton")
        Enter("ann", "first", "Sine")
        Click("CalculateButton")
        Click("AppendTableButton")
        Enter("bob", "second", "Square")
        Click("CalculateButton")
        Click("AppendTableButton")
        Click("RefreshTableButton")
        ' Each line holds timestamp;user;waveform;shape;rms, one per appended row, in append
        ' order.
        Dim lines As String() = m_app.Controls("FrequenciesTextBox").Text.Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, lines.Length)
        Dim first As String() = lines(0).Split(";"c)
        Assert.True((DateTime.Now - DateTime.Parse(first(0))).Duration().TotalMinutes < 1)
        Assert.Equal(New String() {"ann", "first", "Sine"}, first.Skip(1).Take(3).ToArray())
        Assert.Equal(Math.Sqrt(0.5), Double.Parse(first(4)), 6)
        ' Square's RMS of exactly 1 is shown as "1", with no decimals.
        Assert.Equal("bob;second;Square;1", lines(1).Substring(lines(1).IndexOf(";"c) + 1))
    End Sub

    <Fact>
    Public Sub ClearLeavesNoRowsAndKeepsTheTable()
        Click("InitDatabaseButton")
        Enter("ann", "first", "Ramp")
        Click("AppendTableButton")
        Click("ClearTableButton")
        Assert.Equal(0L, CountRows())
        ' Appending after clearing succeeds and counts one row, so clearing removed rows but not
        ' the table.
        Click("AppendTableButton")
        Assert.Equal(1L, CountRows())
    End Sub

End Class
