' Plain stand-in for the maker's dashboard renderer, which can't be had here. It shows the tables
' of a given DataSet, or runs each dashboard definition of a folder (one query per .sql file) on the
' database that SQL_Conn names and shows its rows in a tab named after the file. No charts.
Namespace ERP.Tools
    Public Module Public_MDLS
        ''' <summary>The database a dashboard reads.</summary>
        Public Class SQL_Conn
            Public db_Server As String
            Public db_Database As String
            Public db_Username As String
            Public db_Pass As String
        End Class
    End Module

    Public Class frm_D_Viewer
        Inherits System.Windows.Forms.Form
        Private ReadOnly Tabs As New TabControl With {.Dock = DockStyle.Fill}

        Public Sub New(ByVal Data As DataSet)
            Me.New()
            For Each T As DataTable In Data.Tables
                Dim Page As New TabPage(T.TableName)
                Page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = T, .ReadOnly = True})
                Tabs.TabPages.Add(Page)
            Next
        End Sub

        Public Sub New(ByVal Folder As String, ByVal Conn As Public_MDLS.SQL_Conn)
            Me.New()
            Dim xData As New ERP.Data.Data_Access(New ERP.Data.Data_Connection With {
                .db_ServerName = Conn.db_Server, .db_Name = Conn.db_Database, .db_UserName = Conn.db_Username, .db_Password = Conn.db_Pass})
            Folder = Folder.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.Directory.Exists(Folder) Then Return
            For Each xFile In IO.Directory.GetFiles(Folder, "*.sql").OrderBy(Function(x) x)
                Dim Page As New TabPage(IO.Path.GetFileNameWithoutExtension(xFile))
                Page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = xData.Get_Table(IO.File.ReadAllText(xFile)), .ReadOnly = True})
                Tabs.TabPages.Add(Page)
            Next
        End Sub

        Private Sub New()
            Text = "Dashboard"
            Size = New Size(800, 500)
            Controls.Add(Tabs)
        End Sub
    End Class
End Namespace
