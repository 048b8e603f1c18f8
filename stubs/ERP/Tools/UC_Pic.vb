' Stand-in for the maker's framework (ERP.Tools.UC_Pic): a picture with a small tool strip to load
' one from a file or clear it. Image goes in; Value gives the picture as PNG bytes (Nothing when
' there is none) and takes an Image or bytes; Z_Load_Byte shows stored bytes. The maker's scanner
' button (Scan_Visible) has no device here: it only shows or hides.

Namespace ERP.Tools

    Public Class UC_Pic
        Inherits UserControl

        Private ReadOnly Pic As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Private ReadOnly Tools As New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden}
        Private WithEvents Btn_Load As New ToolStripButton("انتخاب")
        Private WithEvents Btn_Clear As New ToolStripButton("حذف")
        Private ReadOnly Btn_Scan As New ToolStripButton("اسکن") With {.Enabled = False}

        Public Sub New()
            Tools.Items.AddRange(New ToolStripItem() {Btn_Load, Btn_Clear, Btn_Scan})
            Controls.Add(Pic)
            Controls.Add(Tools)
            DisplayStyle = ToolStripItemDisplayStyle.Text
        End Sub

        Public Property Image As Image
            Get
                Return Pic.Image
            End Get
            Set(ByVal value As Image)
                Pic.Image = value
            End Set
        End Property

        Public Property DisplayStyle As ToolStripItemDisplayStyle
            Get
                Return Btn_Load.DisplayStyle
            End Get
            Set(ByVal value As ToolStripItemDisplayStyle)
                For Each b As ToolStripItem In Tools.Items
                    b.DisplayStyle = If(value = ToolStripItemDisplayStyle.None, ToolStripItemDisplayStyle.Text, value)
                Next
            End Set
        End Property

        Public Property Scan_Visible As Boolean
            Get
                Return Btn_Scan.Visible
            End Get
            Set(ByVal value As Boolean)
                Btn_Scan.Visible = value
            End Set
        End Property

        ''' <summary>The picture as PNG bytes, Nothing when there is none; takes an Image, bytes or Nothing.</summary>
        Public Property Value As Object
            Get
                If Pic.Image Is Nothing Then Return Nothing
                Using ms As New IO.MemoryStream
                    Pic.Image.Save(ms, Imaging.ImageFormat.Png)
                    Return ms.ToArray
                End Using
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is Image Then
                    Pic.Image = CType(value, Image)
                Else
                    Z_Load_Byte(value)
                End If
            End Set
        End Property

        ''' <summary>Shows a picture from its bytes; no bytes (Nothing, DBNull, empty) clears it.</summary>
        Public Sub Z_Load_Byte(ByVal Data As Object)
            Dim b As Byte() = TryCast(Data, Byte())
            If b Is Nothing OrElse b.Length = 0 Then
                Pic.Image = Nothing
                Exit Sub
            End If
            Using ms As New IO.MemoryStream(b)
                Pic.Image = New Bitmap(Image.FromStream(ms))
            End Using
        End Sub

        Private Sub Btn_Load_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Load.Click
            Using d As New OpenFileDialog With {.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|*.*|*.*"}
                If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Z_Load_Byte(IO.File.ReadAllBytes(d.FileName))
            End Using
        End Sub

        Private Sub Btn_Clear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Clear.Click
            Pic.Image = Nothing
        End Sub
    End Class

End Namespace
