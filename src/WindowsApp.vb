Imports System.Data.OleDb
Imports Agilent.TMFramework
Imports Agilent.TMFramework.DataAnalysis
Imports System.ComponentModel
Imports System.IO

Public Class WindowsApp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


#Region " OLE DB Output Functions "

    Public ReadOnly Property ConnectionString() As String
        Get
            ' Both file names are relative, so Jet resolves them against the process's current
            ' directory. The Jet 4.0 provider is available only to 32-bit processes.
            Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_filename
        End Get
    End Property

    Public Shared Sub InitDatabase(ByVal connectionString As String)

        ' this code attempts to create a table in the connectionString, database, called "Data" if none exists
        ' if the table already exists, then the code fails with an exception that is handled to throw up a 
        ' message box

        Dim connection As New OleDbConnection(connectionString)
        ' Open is inside the Try, so a missing file or provider error is shown in the message box.
        Try
            connection.Open()
            Dim command As OleDbCommand = connection.CreateCommand()
            command.CommandText = "CREATE TABLE Data (RegisteredDate DATETIME, RMS FLOAT, UserName TEXT(50), WaveformName TEXT(50), InitialShape TEXT(50));"
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            connection.Close()

        End Try
    End Sub

    Public Shared Sub ExportData(ByVal connectionString As String, _
    ByVal userName As String, ByVal waveformName As String, ByVal currentDate As DateTime, ByVal initialShape As String, ByVal rms As Double)

        ' this code exports the user entry data into the Access file. If there is nothing in the database, then
        ' this code will attempt to throw up a message box to explain the error.

        Dim connection As New OleDbConnection(connectionString)
        ' As in InitDatabase, a failure to open is shown in the message box.
        Try
            connection.Open()
            Dim command As OleDbCommand = connection.CreateCommand()
            ' OLE DB binds "?" placeholders by position, not by name. The parameters below
            ' must be added in the same order as this column list.
            command.CommandText = "INSERT INTO Data (RMS, UserName, WaveformName, InitialShape, RegisteredDate) VALUES (?, ?, ?, ?, ?);"
            command.Parameters.Add("@RMS", OleDbType.Double).Value = rms
            ' Null arguments are stored as empty strings, so rows written here never hold Null
            ' text. RefreshView relies on this, because GetString throws on a Null column.
            command.Parameters.Add("@UserName", OleDbType.VarWChar).Value = If(userName, "")
            command.Parameters.Add("@WaveformName", OleDbType.VarWChar).Value = If(waveformName, "")
            command.Parameters.Add("@InitialShape", OleDbType.VarWChar).Value = If(initialShape, "")
            command.Parameters.Add("@RegisteredDate", OleDbType.Date).Value = currentDate
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            connection.Close()
        End Try
    End Sub

    Public Shared Sub ClearData(ByVal connectionString As String)

        ' this code removes all of the entries in the database. If there is no database,
        ' then a error is thrown.

        Dim connection As New OleDbConnection(connectionString)
        ' As in InitDatabase, a failure to open is shown in the message box.
        Try
            connection.Open()
            Dim command As OleDbCommand = connection.CreateCommand()
            ' "DELETE * FROM" is Jet SQL syntax. The table and its columns are kept.
            command.CommandText = "DELETE * FROM Data;"
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            connection.Close()
        End Try
    End Sub

    Public Sub RefreshView(ByVal connectionString As String)


        ' this function reads in all of the data entries and displays it onto the 
        ' FrequenciesTextBox so that the user can make sure his/her data was updated as intended.

        Dim connection As New OleDbConnection(connectionString)
        ' As in InitDatabase, a failure to open is shown in the message box.
        Try
            connection.Open()
            ' The box is emptied first, so an error part way through leaves only the rows read
            ' before it.
            FrequenciesTextBox.Text = ""
            Dim command As OleDbCommand = connection.CreateCommand()
            command.CommandText = "SELECT RMS, UserName, WaveformName, InitialShape, RegisteredDate FROM Data"

            Dim reader As OleDbDataReader = command.ExecuteReader()

            While reader.Read()
                ' The column indexes follow the SELECT list order. Jet FLOAT is read as a
                ' Double.
                Dim rms As Double = reader.GetDouble(0)
                Dim userName As String = reader.GetString(1)
                Dim wavename As String = reader.GetString(2)
                Dim shape As String = reader.GetString(3)
                Dim thedate As DateTime = reader.GetDateTime(4)

                ' Each row is written as date;user;waveform;shape;RMS using the current
                ' culture's formatting.
                FrequenciesTextBox.Text += thedate.ToString() + ";"
                FrequenciesTextBox.Text += userName + ";"
                FrequenciesTextBox.Text += wavename + ";"
                FrequenciesTextBox.Text += shape + ";"
                FrequenciesTextBox.Text += rms.ToString()
                FrequenciesTextBox.Text += Environment.NewLine
            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            connection.Close()
        End Try
    End Sub

    Private Sub ClearTableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearTableButton.Click
        ClearData(ConnectionString)
    End Sub

    Private Sub RefreshTableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshTableButton.Click
        RefreshView(ConnectionString)
    End Sub

    Private Sub AppendTableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppendTableButton.Click
        ' The RMS is calculated for the shape selected now, so the row pairs the two.
        CalculateButton_Click(sender, e)
        ExportData(ConnectionString, UserNameTextBox.Text, WaveformNameTextBox.Text, DateTime.Now, CType(ShapeComboBox.SelectedItem, String), m_rms)
    End Sub

    Private Sub InitDatabaseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InitDatabaseButton.Click
        ' this initializes the database

        ' reinitialize it by doing the following for
        ' 1. remove the readonly attribute
        ' 2. initialize the access file
        Try
            Dim attributes As System.IO.FileAttributes
            ' File.Copy with overwrite fails if the target is read-only, so the attribute is
            ' cleared before copying. It is cleared again afterwards because the copy takes
            ' the attributes of the blank file, and Jet needs write access.
            If System.IO.File.Exists(m_filename) Then
                ' Get the current attributes for the file
                attributes = System.IO.File.GetAttributes(m_filename)

                ' Unset the read-only attribute
                System.IO.File.SetAttributes(m_filename, attributes And Not System.IO.FileAttributes.ReadOnly)

            End If

            ' Copy over the empty access file over the access file in the user's directory (as long as he/she has write permissions to it)
            System.IO.File.Copy(m_empty, m_filename, True)

            ' Get the new attributes for the file
            attributes = System.IO.File.GetAttributes(m_filename)

            ' Unset the read-only attribute
            System.IO.File.SetAttributes(m_filename, attributes And Not System.IO.FileAttributes.ReadOnly)

            ' This creates the Data table in the fresh copy. If the blank file already has
            ' that table, the user only sees a message box.
            InitDatabase(ConnectionString)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub WindowsApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' this procedure will process the loading of the system. A menu that allows a user
        ' to select a shape is generated

        ' fill the shape combo box
        ShapeComboBox.Items.Add(FunctionType.Square.ToString())
        ShapeComboBox.Items.Add(FunctionType.Ramp.ToString())
        ShapeComboBox.Items.Add(FunctionType.Triangle.ToString())
        ShapeComboBox.Items.Add(FunctionType.Sine.ToString())
        ShapeComboBox.Items.Add(FunctionType.Cosine.ToString())
        ShapeComboBox.Items.Add(FunctionType.Pulse.ToString())

        ' set the selected index to the first shape
        ShapeComboBox.SelectedIndex = 0
    End Sub

    Private Sub CalculateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculateButton.Click
        ' this generates a function waveform data and calculates its RMS value
        Dim fwg As New FunctionWaveformGenerator
        ' Items are matched by enum name. If nothing matches, FunctionType is left as the
        ' generator set it.
        Select Case ShapeComboBox.SelectedItem
            Case FunctionType.Square.ToString()
                fwg.FunctionType = FunctionType.Square
            Case FunctionType.Ramp.ToString()
                fwg.FunctionType = FunctionType.Ramp
            Case FunctionType.Triangle.ToString()
                fwg.FunctionType = FunctionType.Triangle
            Case FunctionType.Sine.ToString()
                fwg.FunctionType = FunctionType.Sine
            Case FunctionType.Cosine.ToString()
                fwg.FunctionType = FunctionType.Cosine
            Case FunctionType.Pulse.ToString()
                fwg.FunctionType = FunctionType.Pulse
        End Select

        ' generate the FunctionWaveformGenerator data for this waveform
        Dim yData As Double() = fwg.GenerateYData()

        ' calculate the RMS of this waveform
        m_rms = Statistics.RMS(yData)
        ' The result is kept in m_rms so Append can store it with the same shape.
        RmsTextBox.Text = m_rms.ToString()
    End Sub

#End Region


#Region " Windows App specific code "

    ' this section contains all windows specific code which is not 
    ' used by the APS-specific program
    Private m_empty As String = "Blank.mdb"
    Private m_filename As String = "Access.mdb"
    Private m_rms As Double = 0.0


#End Region


End Class
