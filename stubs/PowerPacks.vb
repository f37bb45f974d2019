' Stand-in for Microsoft.VisualBasic.PowerPacks (not to be had here): only the members the forms call.
' ShapeContainer is a control at the back of its parent that paints the visible LineShapes it holds.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Shapes in this stub only paint themselves and raise no mouse or click events, unlike the
    ''' PowerPacks shapes, which raise both.
    ''' </summary>
    Public MustInherit Class Shape
        Private m_Visible As Boolean = True
        Friend Container As ShapeContainer
        Public Property Name As String

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                If Container IsNot Nothing Then Container.Invalidate()
            End Set
        End Property

        Friend MustOverride Sub Paint(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
        Public Property BorderWidth As Integer = 1

        Friend Overrides Sub Paint(g As Graphics)
            ' The pen is always black and solid, because this stub has no BorderColor or
            ' BorderStyle, while the PowerPacks LineShape draws with both.
            Using p As New Pen(Color.Black, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Private ReadOnly m_Owner As ShapeContainer
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(owner As ShapeContainer)
            m_Owner = owner
        End Sub

        ''' <summary>
        ''' This collection can only add shapes, so a shape put into Items is never taken out; the
        ''' PowerPacks ShapeCollection can also remove and clear them.
        ''' </summary>
        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                s.Container = m_Owner
                Items.Add(s)
            Next
            m_Owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes.Items
                If s.Visible Then s.Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
End Namespace
