' Stand-in for DevExpress WinForms, written for this project (synoTro).
' XtraTab: a TabControl whose headers can be hidden; and XtraSplashScreen: an overlay panel laid
' over a control while work runs.

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage
    End Class

    ''' <summary>
    ''' A TabControl. SelectedTabPage is the page shown; with ShowTabHeader False the headers are
    ''' hidden and the pages fill the control.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private m_ShowTabHeader As DefaultBoolean = DefaultBoolean.Default
        Private m_PendingPage As XtraTabPage

        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return m_ShowTabHeader
            End Get
            Set(value As DefaultBoolean)
                m_ShowTabHeader = value
                FitPages()
                Invalidate()
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then
                    SelectedTab = value
                    m_PendingPage = Nothing
                Else
                    ' Not added yet (the designer selects before adding): selected when added.
                    m_PendingPage = value
                End If
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                If m_ShowTabHeader = DefaultBoolean.False Then Return ClientRectangle
                Return MyBase.DisplayRectangle
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is m_PendingPage Then SelectedTabPage = m_PendingPage
            FitPages()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            FitPages()
        End Sub

        Private Sub FitPages()
            Dim area As Rectangle = DisplayRectangle
            For Each page As TabPage In TabPages
                page.Bounds = area
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraSplashScreen

    ''' <summary>The handle of an overlay shown by SplashScreenManager.ShowOverlayForm.</summary>
    Public Interface IOverlaySplashScreenHandle
        ReadOnly Property IsClosed As Boolean
        Sub Close()
    End Interface

    ''' <summary>Overlays: a grey panel laid over a control until closed.</summary>
    Public NotInheritable Class SplashScreenManager
        Private Sub New()
        End Sub

        Public Shared Function ShowOverlayForm(owner As Control) As IOverlaySplashScreenHandle
            Return New OverlayHandle(owner)
        End Function

        Public Shared Sub CloseOverlayForm(handle As IOverlaySplashScreenHandle)
            If handle IsNot Nothing Then handle.Close()
        End Sub

        Private NotInheritable Class OverlayHandle
            Implements IOverlaySplashScreenHandle

            Private ReadOnly m_Panel As Panel

            Friend Sub New(owner As Control)
                m_Panel = New Panel() With {.BackColor = Color.FromArgb(200, 200, 200), .Cursor = Cursors.WaitCursor}
                m_Panel.Controls.Add(New Label() With {.Text = "...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
                If owner.Parent IsNot Nothing Then
                    m_Panel.Bounds = owner.Bounds
                    owner.Parent.Controls.Add(m_Panel)
                Else
                    m_Panel.Dock = DockStyle.Fill
                    owner.Controls.Add(m_Panel)
                End If
                m_Panel.BringToFront()
                m_Panel.Update()
            End Sub

            Public ReadOnly Property IsClosed As Boolean Implements IOverlaySplashScreenHandle.IsClosed
                Get
                    Return m_Panel.IsDisposed
                End Get
            End Property

            Public Sub Close() Implements IOverlaySplashScreenHandle.Close
                If m_Panel.IsDisposed Then Return
                If m_Panel.Parent IsNot Nothing Then m_Panel.Parent.Controls.Remove(m_Panel)
                m_Panel.Dispose()
            End Sub
        End Class
    End Class

End Namespace
