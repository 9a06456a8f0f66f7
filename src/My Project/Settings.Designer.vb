Namespace My
    
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        '''<summary>
        '''The database BazaDanych on this machine: the SQL Server stand-in of stubs/SqlServer.
        '''</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=localhost,1433;Initial Catalog=BazaDanych;User ID=sa;Password=BazaDanych")>  _
        Public ReadOnly Property BazaDanychConnectionString() As String
            Get
                Return CType(Me("BazaDanychConnectionString"),String)
            End Get
        End Property
    End Class
End Namespace
