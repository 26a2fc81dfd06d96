Imports System.IO

Namespace Tools

    ''' <summary>
    ''' A picture with a toolstrip: open an image file, take one from the clipboard (where a
    ''' scanner's program leaves it; Scan_Visible shows that button), save it to a file, remove it.
    ''' Value is the image's bytes (Nothing when empty); Z_Load_Byte shows stored bytes.
    ''' </summary>
    Public Class UC_Pic
        Inherits UserControl

        ''' <summary>
        ''' The picture box is changed only through Show_Image, which also disposes the image it
        ''' replaces.
        ''' </summary>
        Private ReadOnly Pic As New PictureBox
        Private ReadOnly Strip As New ToolStrip
        Private WithEvents cmdOpen As New ToolStripButton("باز کردن")
        Private WithEvents cmdScan As New ToolStripButton("اسکن")
        Private WithEvents cmdSave As New ToolStripButton("ذخیره")
        Private WithEvents cmdClear As New ToolStripButton("حذف")
        ''' <summary>
        ''' The bytes the shown image was loaded from, kept so Value hands them back unchanged. It
        ''' is Nothing when the image came from the Image property or the clipboard; Value then
        ''' fills it with a PNG encoding on first read.
        ''' </summary>
        Private Data As Byte()

        Public Sub New()
            Pic.Dock = DockStyle.Fill
            Pic.SizeMode = PictureBoxSizeMode.Zoom
            Strip.Dock = DockStyle.Bottom
            Strip.GripStyle = ToolStripGripStyle.Hidden
            Strip.RightToLeft = RightToLeft.Yes
            Strip.Items.AddRange(New ToolStripItem() {cmdOpen, cmdScan, cmdSave, cmdClear})
            cmdScan.Visible = False
            ' Pic is added first, so it is docked last and fills the space left above the
            ' bottom-docked Strip.
            Controls.Add(Pic)
            Controls.Add(Strip)
        End Sub

        Public Property DisplayStyle As ToolStripItemDisplayStyle
            Get
                ' The getter reads cmdOpen only; the setter below applies the style to every item
                ' on the strip.
                Return cmdOpen.DisplayStyle
            End Get
            Set(value As ToolStripItemDisplayStyle)
                For Each B As ToolStripItem In Strip.Items
                    B.DisplayStyle = value
                Next
            End Set
        End Property

        Public Property Image As Image
            Get
                Return Pic.Image
            End Get
            Set(value As Image)
                ' Passing Nothing as the bytes makes the next Value read encode this image as PNG.
                Show_Image(value, Nothing)
            End Set
        End Property

        Public Property Scan_Visible As Boolean
            Get
                Return cmdScan.Visible
            End Get
            Set(value As Boolean)
                cmdScan.Visible = value
            End Set
        End Property

        ''' <summary>The image's bytes as loaded, or PNG bytes of an image from elsewhere.</summary>
        Public ReadOnly Property Value As Object
            Get
                If Pic.Image Is Nothing Then Return Nothing
                ' The PNG encoding is cached in Data, so later reads return the same array until
                ' the image changes.
                If Data Is Nothing Then
                    Using M As New MemoryStream
                        Pic.Image.Save(M, Imaging.ImageFormat.Png)
                        Data = M.ToArray()
                    End Using
                End If
                Return Data
            End Get
        End Property

        ''' <summary>Shows the image in Bytes (a Byte()); anything else empties the picture.</summary>
        Public Sub Z_Load_Byte(ByVal Bytes As Object)
            ' Anything that is not a Byte() (DBNull, for example) or is an empty array empties the
            ' picture.
            Dim B As Byte() = TryCast(Bytes, Byte())
            If B Is Nothing OrElse B.Length = 0 Then
                Show_Image(Nothing, Nothing)
                Exit Sub
            End If
            Try
                ' A GDI+ image must keep its stream, so it is copied out of one.
                Using M As New MemoryStream(B)
                    Show_Image(New Bitmap(System.Drawing.Image.FromStream(M)), B)
                End Using
            Catch ex As ArgumentException
                Show_Image(Nothing, Nothing)
            End Try
        End Sub

        Private Sub Show_Image(ByVal Img As Image, ByVal Bytes As Byte())
            Dim Old As Image = Pic.Image
            Pic.Image = Img
            Data = Bytes
            ' The check against Img keeps an image that is set again from being disposed while it
            ' is still shown.
            If Old IsNot Nothing AndAlso Old IsNot Img Then Old.Dispose()
        End Sub

        Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
            Using D As New OpenFileDialog With {.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|*.*|*.*"}
                If D.ShowDialog(FindForm()) <> DialogResult.OK Then Exit Sub
                ' Loading through Z_Load_Byte keeps the file's own bytes, so Value and Save give
                ' them back as read, not re-encoded.
                Z_Load_Byte(File.ReadAllBytes(D.FileName))
            End Using
        End Sub

        Private Sub cmdScan_Click(sender As Object, e As EventArgs) Handles cmdScan.Click
            ' The clipboard image is copied into a new Bitmap, and Data is cleared, so Value
            ' returns it as PNG.
            If Clipboard.ContainsImage() Then Show_Image(New Bitmap(Clipboard.GetImage()), Nothing)
        End Sub

        Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
            If Pic.Image Is Nothing Then Exit Sub
            Using D As New SaveFileDialog With {.Filter = "*.*|*.*"}
                If D.ShowDialog(FindForm()) <> DialogResult.OK Then Exit Sub
                ' This writes the loaded bytes as they are, or the PNG encoding when the image
                ' came from elsewhere, whatever extension is chosen.
                File.WriteAllBytes(D.FileName, CType(Value, Byte()))
            End Using
        End Sub

        Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
            Show_Image(Nothing, Nothing)
        End Sub

    End Class

End Namespace
