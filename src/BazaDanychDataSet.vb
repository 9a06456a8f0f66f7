'''<summary>
'''The typed DataSet that PostaciZBajekTableAdapter fills and saves.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class BazaDanychDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Registers the one table, so `Tables("PostaciZBajek")` on a new instance finds an empty,
    ''' schema-complete table ready for rows.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.DataSetName = "BazaDanychDataSet"
        Me.Tables.Add(New PostaciZBajekDataTable())
    End Sub
    
    '''<summary>
    '''The table PostaciZBajek: one fairy-tale character a row.
    '''</summary>
    Partial Public Class PostaciZBajekDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("PostaciZBajek")
            ' No column accepts DBNull, so adding a row that leaves any field empty throws in the
            ' DataTable itself, before anything reaches the database.
            Me.Columns.Add("Postać", GetType(String)).AllowDBNull = false
            Me.Columns.Add("Bajka", GetType(String)).AllowDBNull = false
            Me.Columns.Add("Płeć", GetType(Integer)).AllowDBNull = false
            Me.Columns.Add("Przeciwnik", GetType(String)).AllowDBNull = false
            Me.Columns.Add("NumerTelefonu", GetType(Integer)).AllowDBNull = false
            ' The primary key on Postać is what lets `Rows.Find` look a character up by name, and
            ' it rejects a second row with the same name inside the table.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("Postać")}
        End Sub
    End Class
End Class
