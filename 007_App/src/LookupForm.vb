''' <summary>
''' Dialog that shows details for one entry in the shared launcher form's item list. On load it
''' fills a combo box with the list's item texts and selects the item currently selected in the
''' list, which runs the selection handler. Each selection reads registry values and entries for a
''' key built from two subitems, then shows them in link labels and a list view.
''' </summary>
Public Class LookupForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be assigned before the form loads; Load and the selection handler use it with no null
    ''' check.
    ''' </summary>
    Public Shared SharedData As LauncherForm
    Dim p_disp As ProgramScanner

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = ResourceLoader.GetIcon("searchon")
    End Sub

    Private Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.Close()

    End Sub

    Private Sub ComboBox1SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim selItem As ListViewItem
        Dim tResults() As String

        Try
            ' Combo indexes line up with list view indexes because Load adds the items in the same
            ' order.
            selItem = SharedData.ItemListView.Items(ComboBox1.SelectedIndex)
            textBox4.ImageIndex = selItem.ImageIndex

            p_disp = New ProgramScanner()

            ' The key is subitem 8, an underscore, then subitem 4; the labels need at least three
            ' results, and any failure is shown in a message box.
            tResults = p_disp.ReadRegistryValues(selItem.SubItems(8).Text & "_" & selItem.SubItems(4).Text)

            LinkLabel1.Text = tResults(0)
            LinkLabel2.Text = tResults(1)
            LinkLabel3.Text = tResults(2)

            ListView1.Items.Clear()
            p_disp.LoadRegistryEntries(selItem.SubItems(8).Text & "_" & selItem.SubItems(4).Text, ListView1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

    Private Sub SearchForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        textBox4.ImageList = SharedData._largeImages

        For i = 0 To SharedData.ItemListView.Items.Count - 1
            ComboBox1.Items.Add(SharedData.ItemListView.Items(i).Text)
        Next

        ' Needs at least one selected item in the list; setting the index here fires the selection
        ' handler.
        ComboBox1.SelectedIndex = SharedData.ItemListView.SelectedItems(0).Index
        Application.DoEvents()
    End Sub

    Private Sub LinkLabel2Click(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' Opens the clicked label's text through the shell; start failures are ignored.
            Process.Start(sender.Text)
        Catch ex As Exception
        End Try

    End Sub

End Class
