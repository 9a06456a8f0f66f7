' The jobs of PostaciZBajekTableAdapter, on the library's default connection string, against the
' SQL Server stand-in started here on that string's port. Each test works on characters of its own.
Public Class PostaciZBajekTableAdapterTests
    ''' <summary>
    ''' xUnit builds a new test-class instance for each test, so every test gets a fresh adapter
    ''' with default settings, including `ClearBeforeFill`, while the database behind it is shared.
    ''' </summary>
    Private ReadOnly adapter As New PostaciZBajekTableAdapter()
    
    Shared Sub New()
        Dim server As New SqlServerStandIn(IO.Path.Combine(AppContext.BaseDirectory, "BazaDanych.sql"), 1433)
    End Sub
    
    ''' <summary>
    ''' `Rows.Find` searches by the Postać primary key and gives Nothing when no row has that name,
    ''' which is how the tests check that a character is gone.
    ''' </summary>
    Private Function Find(ByVal postać As String) As DataRow
        Return adapter.GetData().Rows.Find(postać)
    End Function
    
    <Fact>
    Public Sub GetDataAndFillReadAllCharacters()
        adapter.Insert("Czerwony Kapturek", "Czerwony Kapturek", 0, "Wilk", 111222333)
        adapter.Insert("Jaś", "Jaś i Małgosia", 1, "Baba Jaga", 444555666)
        Dim data As BazaDanychDataSet.PostaciZBajekDataTable = adapter.GetData()
        ' `ItemArray` follows the column order Postać, Bajka, Płeć, Przeciwnik, NumerTelefonu, and
        ' the two Integer columns come back boxed as Integer, so they equal the literals 1 and
        ' 444555666.
        Assert.Equal(New Object() {"Jaś", "Jaś i Małgosia", 1, "Baba Jaga", 444555666}, data.Rows.Find("Jaś").ItemArray)
        Assert.NotNull(data.Rows.Find("Czerwony Kapturek"))
        Dim table As New BazaDanychDataSet.PostaciZBajekDataTable()
        table.Rows.Add("Spoza bazy", "Żadna", 0, "Nikt", 0)
        ' With `ClearBeforeFill` off, Fill adds to the rows already present, so the row that
        ' exists only locally survives; the return value counts only the rows read from the
        ' database.
        adapter.ClearBeforeFill = false
        Assert.Equal(data.Rows.Count, adapter.Fill(table))
        Assert.NotNull(table.Rows.Find("Spoza bazy"))
        Assert.NotNull(table.Rows.Find("Jaś"))
        adapter.ClearBeforeFill = true
        ' With `ClearBeforeFill` back on, Fill empties the table first, leaving exactly the
        ' database's rows.
        adapter.Fill(table)
        Assert.Null(table.Rows.Find("Spoza bazy"))
        Assert.Equal(data.Rows.Count, table.Rows.Count)
    End Sub
    
    <Fact>
    Public Sub InsertAddsACharacter()
        Assert.Equal(1, adapter.Insert("Smok Wawelski", "O smoku wawelskim", 1, "Szewczyk Dratewka", 123123123))
        Assert.Equal(New Object() {"Smok Wawelski", "O smoku wawelskim", 1, "Szewczyk Dratewka", 123123123}, Find("Smok Wawelski").ItemArray)
    End Sub
    
    <Fact>
    Public Sub UpdateByValuesChangesACharacter()
        adapter.Insert("Kot", "Kot w butach", 1, "Czarnoksiężnik", 100)
        ' This overload takes the new Postać, Bajka, Płeć, Przeciwnik and NumerTelefonu, then the
        ' original Postać, Płeć and NumerTelefonu, so it can rename the key from "Kot" to "Kot w
        ' butach".
        Assert.Equal(1, adapter.Update("Kot w butach", "Kot w butach", 1, "Ogr", 200, "Kot", 1, 100))
        Assert.Null(Find("Kot"))
        Assert.Equal(New Object() {"Kot w butach", "Kot w butach", 1, "Ogr", 200}, Find("Kot w butach").ItemArray)
        ' Without a new Postać the key stays "Kot w butach"; the originals 1 and 200 must match
        ' the stored row for the count to be 1.
        Assert.Equal(1, adapter.Update("Markiz de Carabas", 0, "Król", 300, "Kot w butach", 1, 200))
        Assert.Equal(New Object() {"Kot w butach", "Markiz de Carabas", 0, "Król", 300}, Find("Kot w butach").ItemArray)
    End Sub
    
    <Fact>
    Public Sub DeleteRemovesACharacter()
        adapter.Insert("Wilk", "Czerwony Kapturek", 1, "Gajowy", 5)
        Assert.Equal(1, adapter.Delete("Wilk", 1, 5))
        Assert.Null(Find("Wilk"))
    End Sub
    
    <Fact>
    Public Sub UpdateOfATableSavesItsEdits()
        adapter.Insert("Zmieniana", "Bajka", 0, "Nikt", 1)
        adapter.Insert("Usuwana", "Bajka", 0, "Nikt", 2)
        Dim table As BazaDanychDataSet.PostaciZBajekDataTable = adapter.GetData()
        table.Rows.Find("Zmieniana")("Przeciwnik") = "Ktoś"
        table.Rows.Find("Usuwana").Delete
        table.Rows.Add("Dodana", "Bajka", 1, "Nikt", 3)
        ' The 3 is one modified, one deleted and one added row, each sent as its own UPDATE,
        ' DELETE or INSERT.
        Assert.Equal(3, adapter.Update(table))
        Assert.Equal("Ktoś", CStr(Find("Zmieniana")("Przeciwnik")))
        Assert.Null(Find("Usuwana"))
        Assert.Equal(New Object() {"Dodana", "Bajka", 1, "Nikt", 3}, Find("Dodana").ItemArray)
    End Sub
    
    <Fact>
    Public Sub UpdateOfADataSetAndOfRowsSavesTheirEdits()
        Dim dataSet As New BazaDanychDataSet()
        Dim table As DataTable = dataSet.Tables("PostaciZBajek")
        table.Rows.Add("Z zestawu", "Bajka", 0, "Nikt", 8)
        Assert.Equal(1, adapter.Update(dataSet))
        table.Rows(0)("NumerTelefonu") = 9
        Assert.Equal(1, adapter.Update(table.Rows(0)))
        Assert.Equal(9, CInt(Find("Z zestawu")("NumerTelefonu")))
        table.Rows(0).Delete
        ' A deleted row stays at `Rows(0)` until its deletion is saved, so it can still be passed
        ' in an array.
        Assert.Equal(1, adapter.Update(New DataRow() {table.Rows(0)}))
        Assert.Null(Find("Z zestawu"))
    End Sub
    
    <Fact>
    Public Sub InsertRefusesNothingAndADuplicate()
        ' A Nothing string argument fails in the adapter with the parameter name Bajka; the
        ' duplicate key fails on the server and comes back as a SqlException, leaving the first
        ' row as it was.
        Assert.Throws(Of ArgumentNullException)("Bajka", Sub() adapter.Insert("Nikt", Nothing, 0, "Nikt", 0))
        adapter.Insert("Dwukrotna", "Bajka", 0, "Nikt", 4)
        Assert.Throws(Of SqlException)(Sub() adapter.Insert("Dwukrotna", "Inna bajka", 1, "Ktoś", 5))
        Assert.Equal(New Object() {"Dwukrotna", "Bajka", 0, "Nikt", 4}, Find("Dwukrotna").ItemArray)
    End Sub
    
    <Fact>
    Public Sub UpdateAndDeleteByStaleValuesChangeNothing()
        adapter.Insert("Nieruszana", "Bajka", 0, "Nikt", 10)
        ' The original NumerTelefonu 99 and, below, the original Płeć 1 do not match the stored 10
        ' and 0, so no row qualifies and the count is 0.
        Assert.Equal(0, adapter.Update("Inna bajka", 0, "Ktoś", 11, "Nieruszana", 0, 99))
        Assert.Equal(0, adapter.Delete("Nieruszana", 1, 10))
        Assert.Equal(New Object() {"Nieruszana", "Bajka", 0, "Nikt", 10}, Find("Nieruszana").ItemArray)
    End Sub
    
    <Fact>
    Public Sub UpdateOfAStaleRowThrowsDBConcurrencyException()
        adapter.Insert("Spóźniona", "Bajka", 0, "Nikt", 12)
        Dim table As BazaDanychDataSet.PostaciZBajekDataTable = adapter.GetData()
        ' The row is changed behind the table's back, so the table still holds 13's predecessor 12
        ' as the original value; its Update then matches no row, which the adapter reports as
        ' DBConcurrencyException.
        adapter.Update("Bajka", 0, "Nikt", 13, "Spóźniona", 0, 12)
        table.Rows.Find("Spóźniona")("Przeciwnik") = "Ktoś"
        Assert.Throws(Of DBConcurrencyException)(Sub() adapter.Update(table))
        Assert.Equal("Nikt", CStr(Find("Spóźniona")("Przeciwnik")))
    End Sub
End Class
