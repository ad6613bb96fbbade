Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports C1.Win.C1FlexGrid
Imports melralin.solutions.chirowrite.CWGlobals
Imports melralin.solutions.globals.swglobals

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the SQL Server stand-in with the schema and the sample data, and points gDBConnection1 at it.</summary>
Public Class StandInServer
    Implements IDisposable

    Private ReadOnly server As Process

    Public Sub New()
        Dim here = AppDomain.CurrentDomain.BaseDirectory, root = Path.Combine(here, "../../../..")
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        server = Process.Start(New ProcessStartInfo("mono", $"SqlServerStandIn.exe {port} ""{root}/src/codes.sql"" ""{root}/example/concepts.sql""") With {
            .WorkingDirectory = here, .UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
        gDBConnection1 = New SqlConnection($"Data Source=127.0.0.1,{port};User ID=sa;Password=sa")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gDBConnection1.Dispose()
        server.Kill()
    End Sub
End Class

Public Class SearchTests
    Implements IClassFixture(Of StandInServer)

    Private Shared Function Search(ByVal form As GetSnomed, ParamArray terms As String()) As String()
        For i = 0 To 2
            GetSnomedTests.Find(form, {"txtContains", "txtContains2", "txtContains3"}(i)).Text = If(i < terms.Length, terms(i), "")
        Next
        CType(GetSnomedTests.Find(form, "pbSearch"), Button).PerformClick()
        Dim grid = CType(GetSnomedTests.Find(form, "fgAvailableCodes"), C1FlexGrid)
        Return Enumerable.Range(1, grid.Rows.Count - 1).Select(Function(row) $"{grid.Item(row, 0)} {grid.Item(row, 1)}").ToArray()
    End Function

    <Fact>
    Public Sub SearchListsIdAndNameOfEveryMatchWhateverTheCase()
        Using form As New GetSnomed("", "", 0)
            form.Show()
            Assert.Equal({"160357008 Family history: Hypertension (situation)"}, Search(form, "HYPERTENSION"))
        End Using
    End Sub

    <Fact>
    Public Sub EachFurtherTermNarrowsAndEachSearchReplacesTheRows()
        Using form As New GetSnomed("FAM", "", 0)
            form.Show()
            Assert.Equal(4, Search(form, "Family History").Length)
            Assert.Equal({"160303001 Family history: Diabetes mellitus (situation)",
                          "430678008 Family history of diabetes mellitus type 2 (situation)"}, Search(form, "family history", "diabetes"))
            Assert.Equal({"430678008 Family history of diabetes mellitus type 2 (situation)"}, Search(form, "family history", "diabetes", "type 2"))
            Assert.Equal(6, Search(form, "").Length)
        End Using
    End Sub

    <Fact>
    Public Sub SelectTakesTheCurrentRowAndCloses()
        Using form As New GetSnomed("E11", "", 1234)
            form.Show()
            Search(form, "myocardial")
            Dim view = CType(GetSnomedTests.Find(form, "fgAvailableCodes").Controls(0), DataGridView)
            view.CurrentCell = view(0, 1)
            CType(GetSnomedTests.Find(form, "pbSelect"), Button).PerformClick()
            Assert.False(form.Visible)
            Assert.Equal(266894000L, form.SNOMEDCode)
            Assert.Equal("Family history: Myocardial infarction (situation)", form.Description)
        End Using
    End Sub
End Class
