' Stand-in for DevExpress WinForms, written for this project (synoTro).
' XtraGrid: the grid control shows its main view's visible columns in a DataGridView
' bound to DataSource, a list; GridView.RefreshData shows the list's rows again.

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Class EmbeddedNavigator
        Public Property Margin As Padding
    End Class

    Public Class ViewRepositoryCollection
        Inherits Collection(Of BaseView)

        Public Sub AddRange(views As BaseView())
            For Each view As BaseView In views
                Add(view)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Shows DataSource (a list) in a read-only DataGridView: one text column per
    ''' visible column of MainView (in VisibleIndex order), bound by FieldName, titled by Caption.
    ''' </summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_Grid As DataGridView
        Private m_MainView As BaseView
        Private m_DataSource As Object
        Private m_Initializing As Boolean

        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator()
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection()

        Public Sub New()
            m_Grid = New DataGridView() With {
                .Dock = DockStyle.Fill,
                .AutoGenerateColumns = False,
                .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False,
                .ReadOnly = True,
                .RowHeadersVisible = False,
                .BackgroundColor = SystemColors.Window,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
            Controls.Add(m_Grid)
        End Sub

        Public Property MainView As BaseView
            Get
                Return m_MainView
            End Get
            Set(value As BaseView)
                m_MainView = value
                If value IsNot Nothing Then value.GridControl = Me
                BuildColumns()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                BuildColumns()
                RefreshRows()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            BuildColumns()
            RefreshRows()
        End Sub

        ''' <summary>Makes the grid's columns from the main view's visible columns.</summary>
        Private Sub BuildColumns()
            Dim view As GridView = TryCast(m_MainView, GridView)
            If m_Initializing OrElse view Is Nothing Then Return
            m_Grid.Columns.Clear()
            Dim shown As New List(Of GridColumn)
            For Each column As GridColumn In view.Columns
                If column.Visible AndAlso column.VisibleIndex >= 0 Then shown.Add(column)
            Next
            For Each column As GridColumn In shown.OrderBy(Function(c) c.VisibleIndex)
                Dim cell As New DataGridViewTextBoxColumn() With {
                    .Name = column.FieldName,
                    .DataPropertyName = column.FieldName,
                    .HeaderText = column.Caption}
                If column.Width > 0 Then cell.Width = column.Width
                If column.MinWidth > 1 Then cell.MinimumWidth = column.MinWidth
                If Not String.IsNullOrEmpty(column.DisplayFormat.FormatString) Then cell.DefaultCellStyle.Format = column.DisplayFormat.FormatString
                m_Grid.Columns.Add(cell)
            Next
        End Sub

        ''' <summary>
        ''' Binds the grid to DataSource again, so it shows the rows the list has now. From another
        ''' thread the work is passed to the control's thread.
        ''' </summary>
        Friend Sub RefreshRows()
            If m_Initializing OrElse IsDisposed Then Return
            Try
                If m_Grid.InvokeRequired Then
                    m_Grid.BeginInvoke(New MethodInvoker(AddressOf RefreshRows))
                    Return
                End If
                m_Grid.DataSource = Nothing
                m_Grid.DataSource = m_DataSource
            Catch ex As InvalidOperationException
                ' The window is going away: nothing left to show.
            End Try
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>A column of a grid view: the list property it shows (FieldName) and its heading.</summary>
    Public Class GridColumn
        Public Property Caption As String = String.Empty
        Public Property FieldName As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer
        Public Property MinWidth As Integer
        Public ReadOnly Property DisplayFormat As New FormatInfo()
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Public Sub AddRange(columns As GridColumn())
            For Each column As GridColumn In columns
                Add(column)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a grid control.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = String.Empty
        Public Property GridControl As GridControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
    End Class

    ''' <summary>The columns and rows of a grid control.</summary>
    Public Class GridView
        Inherits BaseView

        Public ReadOnly Property Columns As New GridColumnCollection()
        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public Property DetailHeight As Integer
        Public Property FixedLineWidth As Integer

        ''' <summary>Shows the rows the data source holds now. May be called from any thread.</summary>
        Public Sub RefreshData()
            If GridControl IsNot Nothing Then GridControl.RefreshRows()
        End Sub
    End Class

End Namespace
