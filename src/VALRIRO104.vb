''' <summary>
''' Shows a read-only grid that sets each item's registered value beside its imported value, and
''' returns the user's choice as the dialog result. The caller fills Subject, MismatchedRegistered
''' and MismatchedImport before the form loads; entries at the same index form one row. On load the
''' form fixes its size and position, sets up the grid, wraps each index in a MismatchRow and binds
''' the list to the grid. Button1 closes with OK and Button2 with Cancel, so a caller using
''' ShowDialog can tell which one was pressed.
''' </summary>
Public Class VALRIRO104
    Property MismatchedRegistered As New ArrayList
    Property MismatchedImport As New ArrayList
    Property Subject As New ArrayList

    Private Sub VALRIRO104_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim data As MismatchRow
        Dim rows As New ArrayList

        'フォームタイトル表示
        Me.Text = "ヘルスメイト"

        'フォームを中央に移動
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        ' Centring uses the full screen bounds, not the working area, and the Double result of "/"
        ' is rounded when stored in the Integer position.
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2

        Me.FormBorderStyle = FormBorderStyle.FixedSingle

        'ボタン制御
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.KeyPreview = True

        '各ボタンへカーソル移動
        InitGridView()

        ' With StandardTab off, Tab moves between grid cells instead of leaving the grid.
        DataGridView1.StandardTab = False

        Button2.Focus()

        ' The loop count comes from MismatchedRegistered, so Subject and MismatchedImport need at
        ' least as many entries or indexing throws.
        For i As Integer = 0 To MismatchedRegistered.Count - 1

            data = New MismatchRow
            ' Subject is read without CStr, so its entries are converted implicitly on assignment.
            data.ItemName = Subject(i)
            data.Registered = CStr(MismatchedRegistered(i))
            data.Import = CStr(MismatchedImport(i))
            rows.Add(data)
        Next i

        ' Columns bind by DataPropertyName to the MismatchRow property names, so renaming a property
        ' leaves its column empty.
        DataGridView1.DataSource = rows

        ' Selects the whole current row after binding so the highlight shows on open.
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Selected = True

    End Sub

    Private Sub InitGridView()
        With DataGridView1
            ' Clears any rows left from the designer before the data source is set.
            .Rows.Clear()
            .RowHeadersVisible = False
            .ReadOnly = True
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            ' The columns are looked up by name, so the designer must define columns with these
            ' names.
            DataGridView1.Columns("ItemName").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DataGridView1.Columns("Registered").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DataGridView1.Columns("Import").DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' Wrapped text plus AllCells sizing lets a row grow taller to show long values.
            DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        End With
    End Sub

    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

    End Sub

    Private Sub VALRIRO104_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' ShowDialog returns this value to the caller once the form closes.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Holds one grid row; it uses public properties because data binding reads properties, not
    ''' fields.
    ''' </summary>
    Private Class MismatchRow
        Private mImpot As String
        Private mItemName As String
        Private mRegistered As String
        Public Property ItemName As String
            Get
                Return mItemName
            End Get
            Set(ByVal value As String)
                mItemName = value
            End Set
        End Property

        Public Property Registered As String
            Get
                Return mRegistered
            End Get
            Set(ByVal value As String)
                mRegistered = value
            End Set
        End Property

        ''' <summary>
        ''' Backed by the mImpot field.
        ''' </summary>
        Public Property Import As String
            Get
                Return mImpot
            End Get
            Set(ByVal value As String)
                mImpot = value
            End Set
        End Property
    End Class


End Class
