''' <summary>
''' Lets the user pick a connected database by its description, list its records and print them
''' through a preview. Choosing an entry fills both labels and enables Show and Print. Those buttons
''' read the file path back from LBL_DBFileName, and the file is read again on each Show and on each
''' printed page. PrintLine is shared by the print handlers: BeginPrint sets it to zero and
''' PrintRecords advances it page by page.
''' </summary>
Public Class DBShowContent_Form

    Private PrintLine As Integer

    Private Sub DBShowContent_Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.CMB_Database.Items.AddRange(DBCustom_Mod.ConnectedDatabases.Keys.ToArray)
    End Sub

    Private Sub CMB_Database_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CMB_Database.SelectedIndexChanged
        Me.LBL_DBName.Text = Me.CMB_Database.Text
        Me.LBL_DBFileName.Text = DBCustom_Mod.GetDBFileName(Me.CMB_Database.Text)
        Me.LST_Records.Items.Clear()
        Me.BTN_Show.Enabled = True
        Me.BTN_Print.Enabled = True
    End Sub

    Private Sub BTN_Show_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Show.Click
        Me.LST_Records.Items.Clear()
        Me.LST_Records.Items.AddRange(DBCustom_Mod.GetDBRecords(Me.LBL_DBFileName.Text))
    End Sub

    Private Sub BTN_Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Print.Click
        Using Doc As New Printing.PrintDocument With {.DocumentName = Me.LBL_DBName.Text}
            ' Each print run starts again at the title line; only PrintRecords moves PrintLine on
            ' between pages.
            AddHandler Doc.BeginPrint, Sub() PrintLine = 0
            AddHandler Doc.PrintPage, AddressOf PrintRecords
            Using Preview As New PrintPreviewDialog With {.Document = Doc, .Size = New Size(700, 800), .StartPosition = FormStartPosition.CenterScreen}
                Preview.ShowDialog(Me)
            End Using
        End Using
    End Sub

    ''' <summary>Prints the database's name and then its records, as many a page as fit.</summary>
    Private Sub PrintRecords(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim Lines() As String = {Me.LBL_DBName.Text, ""}.Concat(DBCustom_Mod.GetDBRecords(Me.LBL_DBFileName.Text)).ToArray
        Dim Y As Single = e.MarginBounds.Top
        Using PrintFont As New Font("Courier New", 9)
            ' A line is drawn only when its full height fits above the bottom margin; the rest
            ' goes to the next page.
            While PrintLine < Lines.Length AndAlso Y + PrintFont.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                e.Graphics.DrawString(Lines(PrintLine), PrintFont, Brushes.Black, e.MarginBounds.Left, Y)
                Y += PrintFont.GetHeight(e.Graphics)
                PrintLine += 1
            End While
        End Using
        e.HasMorePages = PrintLine < Lines.Length
    End Sub

End Class
