'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Private tableSessions As SessionsDataTable
    
    Public Sub New()
        MyBase.New
        Me.DataSetName = "DataSet1"
        Me.tableSessions = New SessionsDataTable()
        MyBase.Tables.Add(Me.tableSessions)
    End Sub
    
    Public ReadOnly Property Sessions() As SessionsDataTable
        Get
            Return Me.tableSessions
        End Get
    End Property
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class SessionsDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("Sessions")
            Me.Columns.Add("Id", GetType(Integer))
            Me.Columns.Add("DATE", GetType(Date))
            Me.Columns.Add("Heure", GetType(Global.System.TimeSpan))
            Me.Columns.Add("tempsUtilis", GetType(Global.System.TimeSpan))
            Me.Columns.Add("User", GetType(String))
            Me.Columns.Add("licenceUtilis", GetType(Integer))
            Me.Columns.Add("DecoForce", GetType(Boolean))
            Me.Columns.Add("ConnexionSimultannes", GetType(Integer))
            Me.Columns.Add("NblicencesLibres", GetType(Integer))
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class LoginDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("Login")
            Me.Columns.Add("Id", GetType(Integer))
            Me.Columns.Add("Licence", GetType(String))
            Me.Columns.Add("NomUser", GetType(String))
            Me.Columns.Add("Mdp", GetType(String))
            Me.Columns.Add("Active", GetType(Boolean))
            Me.Columns.Add("Collab", GetType(String))
            Me.Columns.Add("Reserve", GetType(String))
        End Sub
    End Class
End Class
