' Stand-in for the ActiveSkin control (AxACTIVESKINLib.AxSkinForm) and its skin objects
' (ACTIVESKINLib). No skin file is drawn here: the control stays hidden and paints the four
' edges Top, Bottom, Left and Right of its parent panel in the colour each edge's
' "BgColor <colorref> -" script set (255 is red, 0 black).
Namespace ACTIVESKINLib
    Public Interface ISkinObjectDisp
        Function FindObject(ByVal name As String) As SkinObject
        Sub ExecuteScript(ByVal script As String)
    End Interface

    Public Class SkinObject
        Implements ISkinObjectDisp

        Private ReadOnly m_Children As New Dictionary(Of String, SkinObject)(StringComparer.OrdinalIgnoreCase)
        Private m_Owner As Control
        Friend BgColor As Color = Color.Black

        Public Sub New()
        End Sub

        Friend Sub New(ByVal owner As Control)
            m_Owner = owner
            For Each edge As String In New String() {"Top", "Bottom", "Left", "Right"}
                m_Children(edge) = New SkinObject() With {.m_Owner = owner}
            Next
        End Sub

        ''' <summary>Never Nothing: an unknown name gives an object that belongs to no skin.</summary>
        Public Function FindObject(ByVal name As String) As SkinObject Implements ISkinObjectDisp.FindObject
            Dim child As SkinObject = Nothing
            If m_Children.TryGetValue(name, child) Then Return child
            Return New SkinObject()
        End Function

        ''' <summary>Understands "BgColor &lt;colorref&gt; -"; anything else is ignored.</summary>
        Public Sub ExecuteScript(ByVal script As String) Implements ISkinObjectDisp.ExecuteScript
            Dim words As String() = If(script, "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim value As Integer
            If words.Length >= 2 AndAlso words(0).Equals("BgColor", StringComparison.OrdinalIgnoreCase) AndAlso Integer.TryParse(words(1), value) Then
                BgColor = ColorTranslator.FromWin32(value)
                If m_Owner IsNot Nothing AndAlso m_Owner.Parent IsNot Nothing Then m_Owner.Parent.Invalidate()
            End If
        End Sub

        Friend Function Edge(ByVal name As String) As SkinObject
            Return m_Children(name)
        End Function
    End Class
End Namespace

Namespace AxACTIVESKINLib
    Public Class AxSkinForm
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const BorderWidth As Integer = 3
        Private ReadOnly m_Skin As ACTIVESKINLib.SkinObject
        Private m_Host As Control

        Public Sub New()
            m_Skin = New ACTIVESKINLib.SkinObject(Me)
            Visible = False
        End Sub

        ''' <summary>
        ''' This stub only stores the state and never applies it to anything, whereas an AxHost
        ''' wrapper generated for an ActiveX control loads its OcxState into that control.
        ''' </summary>
        Public Property OcxState As AxHost.State
        ''' <summary>Kept as given; a missing file does no harm.</summary>
        Public Property SkinPath As String

        Public ReadOnly Property SkinObject As ACTIVESKINLib.SkinObject
            Get
                Return m_Skin
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If m_Host IsNot Nothing Then RemoveHandler m_Host.Paint, AddressOf PaintBorder
            m_Host = Parent
            If m_Host IsNot Nothing Then AddHandler m_Host.Paint, AddressOf PaintBorder
        End Sub

        Private Sub PaintBorder(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim r As Rectangle = m_Host.ClientRectangle
            Using b As New SolidBrush(m_Skin.Edge("Top").BgColor)
                e.Graphics.FillRectangle(b, 0, 0, r.Width, BorderWidth)
            End Using
            Using b As New SolidBrush(m_Skin.Edge("Bottom").BgColor)
                e.Graphics.FillRectangle(b, 0, r.Height - BorderWidth, r.Width, BorderWidth)
            End Using
            Using b As New SolidBrush(m_Skin.Edge("Left").BgColor)
                e.Graphics.FillRectangle(b, 0, 0, BorderWidth, r.Height)
            End Using
            Using b As New SolidBrush(m_Skin.Edge("Right").BgColor)
                e.Graphics.FillRectangle(b, r.Width - BorderWidth, 0, BorderWidth, r.Height)
            End Using
        End Sub
    End Class
End Namespace
