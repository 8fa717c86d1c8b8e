' Substituto pequeno e funcional, escrito para este projeto, das formas ovais
' (ShapeContainer, Shape, OvalShape, FillStyle) que os programas 004 e 005 usam.
' O pacote original não está disponível nesta máquina; aqui só existe o que os
' designers e os formulários desses dois programas pedem.

' Preenchimento do oval. O designer de 005 grava -1, o de 004 grava Solid.
Public Enum FillStyle
    Transparent = 0
    Solid = -1
End Enum

' Controle que desenha as formas e repassa a elas o mouse.
Public Class ShapeContainer
    Inherits Control

    Private _sobMouse As Shape          ' forma sob o ponteiro, ou Nothing
    Private _hoverAvisado As Boolean    ' MouseHover já levantado para _sobMouse
    Private WithEvents _espera As New Timer() With {.Interval = SystemInformation.MouseHoverTime}

    Public ReadOnly Property Shapes As ShapeCollection

    Public Sub New()
        Shapes = New ShapeCollection(Me)
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        For Each s As Shape In Shapes
            s.Desenhar(e.Graphics)
        Next
    End Sub

    ' A forma de cima é a última da coleção, a última desenhada.
    Private Function FormaEm(p As Point) As Shape
        For i As Integer = Shapes.Count - 1 To 0 Step -1
            If Shapes(i).Contem(p) Then Return Shapes(i)
        Next
        Return Nothing
    End Function

    Private Sub TrocarSobMouse(nova As Shape)
        If nova Is _sobMouse Then Return
        If _sobMouse IsNot Nothing Then _sobMouse.LevantarMouseLeave()
        _sobMouse = nova
        _hoverAvisado = False
    End Sub

    ' O MouseHover do próprio container só dispara uma vez por entrada (e no Mono
    ' ResetMouseEventArgs não o rearma); a espera do ponteiro parado num oval tem timer próprio.
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        TrocarSobMouse(FormaEm(e.Location))
        _espera.Stop()
        If _sobMouse IsNot Nothing AndAlso Not _hoverAvisado Then _espera.Start()
    End Sub

    Private Sub _espera_Tick(sender As Object, e As EventArgs) Handles _espera.Tick
        _espera.Stop()
        If _sobMouse IsNot Nothing AndAlso Not _hoverAvisado Then
            _hoverAvisado = True
            _sobMouse.LevantarMouseHover()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        _espera.Stop()
        TrocarSobMouse(Nothing)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then _espera.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ' Pode ser chamado de outra thread (alarmes da placa).
    Friend Sub Redesenhar()
        If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf Invalidate)) Else Invalidate()
    End Sub
End Class

' Coleção de formas; ao entrar na coleção a forma passa a pertencer ao container.
Public Class ShapeCollection
    Inherits Collection(Of Shape)

    Private ReadOnly _dono As ShapeContainer

    Friend Sub New(dono As ShapeContainer)
        _dono = dono
    End Sub

    Public Sub AddRange(formas As Shape())
        For Each s As Shape In formas
            Add(s)
        Next
    End Sub

    Protected Overrides Sub InsertItem(index As Integer, item As Shape)
        MyBase.InsertItem(index, item)
        item.Parent = _dono
        _dono.Redesenhar()
    End Sub
End Class

' Base das formas: posição, tamanho, cores e os eventos de mouse.
Public MustInherit Class Shape
    Private _location As Point, _size As New Size(75, 23)
    Private _borderColor As Color = Color.Black, _backColor As Color = Color.Transparent

    Public Event MouseHover As EventHandler
    Public Event MouseLeave As EventHandler

    Public Property Name As String = ""
    Public Property SelectionColor As Color = Color.Transparent  ' só guardada
    Public Property Parent As ShapeContainer

    Public Property Location As Point
        Get
            Return _location
        End Get
        Set(value As Point)
            _location = value : Redesenhar()
        End Set
    End Property
    Public Property Size As Size
        Get
            Return _size
        End Get
        Set(value As Size)
            _size = value : Redesenhar()
        End Set
    End Property
    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value : Redesenhar()
        End Set
    End Property
    Public Property BackColor As Color
        Get
            Return _backColor
        End Get
        Set(value As Color)
            _backColor = value : Redesenhar()
        End Set
    End Property

    Protected Sub Redesenhar()
        If Parent IsNot Nothing Then Parent.Redesenhar()
    End Sub

    Friend MustOverride Sub Desenhar(g As Graphics)
    Friend MustOverride Function Contem(p As Point) As Boolean

    Friend Sub LevantarMouseHover()
        RaiseEvent MouseHover(Me, EventArgs.Empty)
    End Sub

    Friend Sub LevantarMouseLeave()
        RaiseEvent MouseLeave(Me, EventArgs.Empty)
    End Sub
End Class

' Oval (elipse inscrita em Location/Size), cheio com FillColor quando FillStyle = Solid.
Public Class OvalShape
    Inherits Shape

    Private _fillColor As Color = Color.Black, _fillStyle As FillStyle = FillStyle.Transparent

    Public Property FillColor As Color
        Get
            Return _fillColor
        End Get
        Set(value As Color)
            _fillColor = value : Redesenhar()
        End Set
    End Property
    Public Property FillStyle As FillStyle
        Get
            Return _fillStyle
        End Get
        Set(value As FillStyle)
            _fillStyle = value : Redesenhar()
        End Set
    End Property

    Friend Overrides Sub Desenhar(g As Graphics)
        Dim r As New Rectangle(Location, Size)
        r.Width -= 1 : r.Height -= 1     ' a borda cabe dentro de Size
        Using fundo As New SolidBrush(BackColor), cheio As New SolidBrush(_fillColor), borda As New Pen(BorderColor)
            If BackColor.A > 0 Then g.FillEllipse(fundo, r)
            If _fillStyle = FillStyle.Solid Then g.FillEllipse(cheio, r)
            g.DrawEllipse(borda, r)
        End Using
    End Sub

    Friend Overrides Function Contem(p As Point) As Boolean
        Dim r As New Rectangle(Location, Size)
        If r.Width <= 0 OrElse r.Height <= 0 Then Return False
        Dim dx As Double = (p.X - (r.X + r.Width / 2.0)) / (r.Width / 2.0)
        Dim dy As Double = (p.Y - (r.Y + r.Height / 2.0)) / (r.Height / 2.0)
        Return dx * dx + dy * dy <= 1.0
    End Function
End Class
