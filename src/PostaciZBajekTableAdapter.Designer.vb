Option Strict Off
Option Explicit On


'''<summary>
'''Represents the connection and commands used to retrieve and save data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.DataObjectAttribute(true),  _
 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
    ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
Public Class PostaciZBajekTableAdapter
    Inherits Global.System.ComponentModel.Component
    
    Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
    
    Private _connection As Global.System.Data.SqlClient.SqlConnection
    
    Private _transaction As Global.System.Data.SqlClient.SqlTransaction
    
    Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
    
    Private _clearBeforeFill As Boolean
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.ClearBeforeFill = true
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
        Get
            If (Me._adapter Is Nothing) Then
                Me.InitAdapter
            End If
            Return Me._adapter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
        Get
            If (Me._connection Is Nothing) Then
                Me.InitConnection
            End If
            Return Me._connection
        End Get
        Set
            Me._connection = value
            If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                Me.Adapter.InsertCommand.Connection = value
            End If
            If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                Me.Adapter.DeleteCommand.Connection = value
            End If
            If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                Me.Adapter.UpdateCommand.Connection = value
            End If
            Dim i As Integer = 0
            Do While (i < Me.CommandCollection.Length)
                If (Not (Me.CommandCollection(i)) Is Nothing) Then
                    Me.CommandCollection(i).Connection = value
                End If
                i = (i + 1)
            Loop
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
        Get
            Return Me._transaction
        End Get
        Set
            Me._transaction = value
            Dim i As Integer = 0
            Do While (i < Me.CommandCollection.Length)
                Me.CommandCollection(i).Transaction = Me._transaction
                i = (i + 1)
            Loop
            If ((Not (Me.Adapter) Is Nothing)  _
                        AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                Me.Adapter.DeleteCommand.Transaction = Me._transaction
            End If
            If ((Not (Me.Adapter) Is Nothing)  _
                        AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                Me.Adapter.InsertCommand.Transaction = Me._transaction
            End If
            If ((Not (Me.Adapter) Is Nothing)  _
                        AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                Me.Adapter.UpdateCommand.Transaction = Me._transaction
            End If
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
        Get
            If (Me._commandCollection Is Nothing) Then
                Me.InitCommandCollection
            End If
            Return Me._commandCollection
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Property ClearBeforeFill() As Boolean
        Get
            Return Me._clearBeforeFill
        End Get
        Set
            Me._clearBeforeFill = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitAdapter()
        Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
        Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
        tableMapping.SourceTable = "Table"
        tableMapping.DataSetTable = "PostaciZBajek"
        tableMapping.ColumnMappings.Add("Postać", "Postać")
        tableMapping.ColumnMappings.Add("Bajka", "Bajka")
        tableMapping.ColumnMappings.Add("Płeć", "Płeć")
        tableMapping.ColumnMappings.Add("Przeciwnik", "Przeciwnik")
        tableMapping.ColumnMappings.Add("NumerTelefonu", "NumerTelefonu")
        Me._adapter.TableMappings.Add(tableMapping)
        Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me._adapter.DeleteCommand.Connection = Me.Connection
        Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[PostaciZBajek] WHERE (([Postać] = @Original_Postać) AND ([Pł"& _ 
            "eć] = @Original_Płeć) AND ([NumerTelefonu] = @Original_NumerTelefonu))"
        Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Postać", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Postać", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Płeć", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Płeć", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NumerTelefonu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumerTelefonu", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me._adapter.InsertCommand.Connection = Me.Connection
        Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[PostaciZBajek] ([Postać], [Bajka], [Płeć], [Przeciwnik], [Num"& _ 
            "erTelefonu]) VALUES (@Postać, @Bajka, @Płeć, @Przeciwnik, @NumerTelefonu);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT"& _ 
            " Postać, Bajka, Płeć, Przeciwnik, NumerTelefonu FROM PostaciZBajek WHERE (Posta"& _ 
            "ć = @Postać)"
        Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Postać", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Postać", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Bajka", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bajka", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Płeć", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Płeć", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Przeciwnik", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Przeciwnik", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumerTelefonu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumerTelefonu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me._adapter.UpdateCommand.Connection = Me.Connection
        Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[PostaciZBajek] SET [Postać] = @Postać, [Bajka] = @Bajka, [Płeć] = "& _ 
            "@Płeć, [Przeciwnik] = @Przeciwnik, [NumerTelefonu] = @NumerTelefonu WHERE (([Po"& _ 
            "stać] = @Original_Postać) AND ([Płeć] = @Original_Płeć) AND ([NumerTelefonu] = "& _ 
            "@Original_NumerTelefonu));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT Postać, Bajka, Płeć, Przeciwnik, NumerTelefonu FROM P"& _ 
            "ostaciZBajek WHERE (Postać = @Postać)"
        Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Postać", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Postać", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Bajka", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bajka", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Płeć", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Płeć", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Przeciwnik", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Przeciwnik", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumerTelefonu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumerTelefonu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Postać", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Postać", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Płeć", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Płeć", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NumerTelefonu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumerTelefonu", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitConnection()
        Me._connection = New Global.System.Data.SqlClient.SqlConnection()
        Me._connection.ConnectionString = My.MySettings.Default.BazaDanychConnectionString
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitCommandCollection()
        Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
        Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
        Me._commandCollection(0).Connection = Me.Connection
        Me._commandCollection(0).CommandText = "SELECT Postać, Bajka, Płeć, Przeciwnik, NumerTelefonu FROM dbo.PostaciZBajek"
        Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
    Public Overloads Overridable Function Fill(ByVal dataTable As BazaDanychDataSet.PostaciZBajekDataTable) As Integer
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        If (Me.ClearBeforeFill = true) Then
            dataTable.Clear
        End If
        Return Me.Adapter.Fill(dataTable)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
    Public Overloads Overridable Function GetData() As BazaDanychDataSet.PostaciZBajekDataTable
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        Dim dataTable As BazaDanychDataSet.PostaciZBajekDataTable = New BazaDanychDataSet.PostaciZBajekDataTable()
        Me.Adapter.Fill(dataTable)
        Return dataTable
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Overloads Overridable Function Update(ByVal dataTable As BazaDanychDataSet.PostaciZBajekDataTable) As Integer
        Return Me.Adapter.Update(dataTable)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Overloads Overridable Function Update(ByVal dataSet As BazaDanychDataSet) As Integer
        Return Me.Adapter.Update(dataSet, "PostaciZBajek")
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(dataRows)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
    Public Overloads Overridable Function Delete(ByVal Original_Postać As String, ByVal Original_Płeć As Integer, ByVal Original_NumerTelefonu As Integer) As Integer
        If (Original_Postać Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_Postać")
        Else
            Me.Adapter.DeleteCommand.Parameters(0).Value = Original_Postać
        End If
        Me.Adapter.DeleteCommand.Parameters(1).Value = Original_Płeć
        Me.Adapter.DeleteCommand.Parameters(2).Value = Original_NumerTelefonu
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
        If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                    <> Global.System.Data.ConnectionState.Open) Then
            Me.Adapter.DeleteCommand.Connection.Open
        End If
        Try 
            Return Me.Adapter.DeleteCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.DeleteCommand.Connection.Close
            End If
        End Try
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
    Public Overloads Overridable Function Insert(ByVal Postać As String, ByVal Bajka As String, ByVal Płeć As Integer, ByVal Przeciwnik As String, ByVal NumerTelefonu As Integer) As Integer
        If (Postać Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Postać")
        Else
            Me.Adapter.InsertCommand.Parameters(0).Value = Postać
        End If
        If (Bajka Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Bajka")
        Else
            Me.Adapter.InsertCommand.Parameters(1).Value = Bajka
        End If
        Me.Adapter.InsertCommand.Parameters(2).Value = Płeć
        If (Przeciwnik Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Przeciwnik")
        Else
            Me.Adapter.InsertCommand.Parameters(3).Value = Przeciwnik
        End If
        Me.Adapter.InsertCommand.Parameters(4).Value = NumerTelefonu
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
        If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                    <> Global.System.Data.ConnectionState.Open) Then
            Me.Adapter.InsertCommand.Connection.Open
        End If
        Try 
            Return Me.Adapter.InsertCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.InsertCommand.Connection.Close
            End If
        End Try
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
    Public Overloads Overridable Function Update(ByVal Postać As String, ByVal Bajka As String, ByVal Płeć As Integer, ByVal Przeciwnik As String, ByVal NumerTelefonu As Integer, ByVal Original_Postać As String, ByVal Original_Płeć As Integer, ByVal Original_NumerTelefonu As Integer) As Integer
        If (Postać Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Postać")
        Else
            Me.Adapter.UpdateCommand.Parameters(0).Value = Postać
        End If
        If (Bajka Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Bajka")
        Else
            Me.Adapter.UpdateCommand.Parameters(1).Value = Bajka
        End If
        Me.Adapter.UpdateCommand.Parameters(2).Value = Płeć
        If (Przeciwnik Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Przeciwnik")
        Else
            Me.Adapter.UpdateCommand.Parameters(3).Value = Przeciwnik
        End If
        Me.Adapter.UpdateCommand.Parameters(4).Value = NumerTelefonu
        If (Original_Postać Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_Postać")
        Else
            Me.Adapter.UpdateCommand.Parameters(5).Value = Original_Postać
        End If
        Me.Adapter.UpdateCommand.Parameters(6).Value = Original_Płeć
        Me.Adapter.UpdateCommand.Parameters(7).Value = Original_NumerTelefonu
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
        If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                    <> Global.System.Data.ConnectionState.Open) Then
            Me.Adapter.UpdateCommand.Connection.Open
        End If
        Try 
            Return Me.Adapter.UpdateCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.UpdateCommand.Connection.Close
            End If
        End Try
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
    Public Overloads Overridable Function Update(ByVal Bajka As String, ByVal Płeć As Integer, ByVal Przeciwnik As String, ByVal NumerTelefonu As Integer, ByVal Original_Postać As String, ByVal Original_Płeć As Integer, ByVal Original_NumerTelefonu As Integer) As Integer
        Return Me.Update(Original_Postać, Bajka, Płeć, Przeciwnik, NumerTelefonu, Original_Postać, Original_Płeć, Original_NumerTelefonu)
    End Function
End Class
