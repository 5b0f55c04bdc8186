Partial Class frmMain
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents items1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents items2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents items3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents list2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents list3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents list4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents list1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lstGroceries As System.Windows.Forms.ListView
    Friend WithEvents lstList As System.Windows.Forms.ListView
    Friend WithEvents cMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mAdd1 As System.Windows.Forms.MenuItem
    Friend WithEvents mDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mAdd2 As System.Windows.Forms.MenuItem
    Friend WithEvents chkSorted As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents mDelete2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents vScroll As System.Windows.Forms.VScrollBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lstGroceries = New System.Windows.Forms.ListView
        Me.items1 = New System.Windows.Forms.ColumnHeader
        Me.items2 = New System.Windows.Forms.ColumnHeader
        Me.items3 = New System.Windows.Forms.ColumnHeader
        Me.cMenu1 = New System.Windows.Forms.ContextMenu
        Me.mAdd1 = New System.Windows.Forms.MenuItem
        Me.mAdd2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mDelete = New System.Windows.Forms.MenuItem
        Me.lstList = New System.Windows.Forms.ListView
        Me.list2 = New System.Windows.Forms.ColumnHeader
        Me.list1 = New System.Windows.Forms.ColumnHeader
        Me.list3 = New System.Windows.Forms.ColumnHeader
        Me.list4 = New System.Windows.Forms.ColumnHeader
        Me.cMenu2 = New System.Windows.Forms.ContextMenu
        Me.mDelete2 = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.chkSorted = New System.Windows.Forms.CheckBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnEdit = New System.Windows.Forms.Button
        Me.vScroll = New System.Windows.Forms.VScrollBar
        Me.SuspendLayout()
        '
        'lstGroceries
        '
        Me.lstGroceries.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstGroceries.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.items1, Me.items2, Me.items3})
        Me.lstGroceries.ContextMenu = Me.cMenu1
        Me.lstGroceries.FullRowSelect = True
        Me.lstGroceries.GridLines = True
        Me.lstGroceries.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstGroceries.Location = New System.Drawing.Point(4, 20)
        Me.lstGroceries.Name = "lstGroceries"
        Me.lstGroceries.Size = New System.Drawing.Size(316, 560)
        Me.lstGroceries.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstGroceries.TabIndex = 1
        Me.lstGroceries.View = System.Windows.Forms.View.Details
        '
        'items1
        '
        Me.items1.Text = "Product Name"
        Me.items1.Width = 169
        '
        'items2
        '
        Me.items2.Text = "Price"
        Me.items2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.items2.Width = 62
        '
        'items3
        '
        Me.items3.Text = "Deposit"
        Me.items3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cMenu1
        '
        Me.cMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mAdd1, Me.mAdd2, Me.MenuItem3, Me.mDelete})
        '
        'mAdd1
        '
        Me.mAdd1.Index = 0
        Me.mAdd1.Text = "Add 1"
        '
        'mAdd2
        '
        Me.mAdd2.Index = 1
        Me.mAdd2.Text = "Add Multiple"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mDelete
        '
        Me.mDelete.Index = 3
        Me.mDelete.Text = "Delete From List"
        '
        'lstList
        '
        Me.lstList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.list2, Me.list1, Me.list3, Me.list4})
        Me.lstList.ContextMenu = Me.cMenu2
        Me.lstList.FullRowSelect = True
        Me.lstList.GridLines = True
        Me.lstList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstList.Location = New System.Drawing.Point(364, 20)
        Me.lstList.Name = "lstList"
        Me.lstList.Size = New System.Drawing.Size(336, 560)
        Me.lstList.TabIndex = 3
        Me.lstList.View = System.Windows.Forms.View.Details
        '
        'list2
        '
        Me.list2.Text = "Product Name"
        Me.list2.Width = 167
        '
        'list1
        '
        Me.list1.Text = "#"
        Me.list1.Width = 23
        '
        'list3
        '
        Me.list3.Text = "Price"
        Me.list3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.list3.Width = 62
        '
        'list4
        '
        Me.list4.Text = "Deposit"
        Me.list4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cMenu2
        '
        Me.cMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mDelete2})
        '
        'mDelete2
        '
        Me.mDelete2.Index = 0
        Me.mDelete2.Text = "Delete"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Grocery Prices"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(360, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Grocery List"
        '
        'btnAddNew
        '
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddNew.Location = New System.Drawing.Point(4, 588)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(104, 23)
        Me.btnAddNew.TabIndex = 2
        Me.btnAddNew.Text = "Add New Item"
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrint.Location = New System.Drawing.Point(652, 588)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(44, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "Print"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(476, 592)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Total:"
        '
        'lblTotal
        '
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(508, 592)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(72, 16)
        Me.lblTotal.TabIndex = 7
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSorted
        '
        Me.chkSorted.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSorted.Location = New System.Drawing.Point(648, 8)
        Me.chkSorted.Name = "chkSorted"
        Me.chkSorted.Size = New System.Drawing.Size(56, 12)
        Me.chkSorted.TabIndex = 7
        Me.chkSorted.Text = "sorted"
        '
        'btnClear
        '
        Me.btnClear.Enabled = False
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(368, 588)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(44, 23)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "Clear"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(424, 588)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(44, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(120, 588)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(44, 23)
        Me.btnEdit.TabIndex = 8
        Me.btnEdit.Text = "Edit"
        '
        'vScroll
        '
        Me.vScroll.Location = New System.Drawing.Point(344, 268)
        Me.vScroll.Name = "vScroll"
        Me.vScroll.Size = New System.Drawing.Size(20, 32)
        Me.vScroll.TabIndex = 10
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(702, 615)
        Me.Controls.Add(Me.vScroll)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.chkSorted)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnAddNew)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstList)
        Me.Controls.Add(Me.lstGroceries)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "† Groceries v1.3"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
