' Plain stand-in for the maker's dashboard renderer, which can't be had here. It shows the tables
' of a given DataSet, or the dashboard files found in a folder and the database they would read.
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
            Dim Page As New TabPage("Dashboard")
            Dim Files As New ListBox With {.Dock = DockStyle.Fill}
            If IO.Directory.Exists(Folder) Then Files.Items.AddRange(IO.Directory.GetFiles(Folder))
            Page.Controls.Add(Files)
            Page.Controls.Add(New Label With {.Dock = DockStyle.Top, .Text = Conn.db_Server & " / " & Conn.db_Database})
            Tabs.TabPages.Add(Page)
        End Sub

        Private Sub New()
            Text = "Dashboard"
            Size = New Size(800, 500)
            Controls.Add(Tabs)
        End Sub
    End Class
End Namespace
