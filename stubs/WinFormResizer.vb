' Replacement for FengariSystem.Windows.Forms.WinFormResizer (served by no registry): only the members
' that FormEs01's designer sets. On the target form's Load it scales the form's controls from the
' reference screen the form was drawn on to the screen it runs on.
Imports System.ComponentModel

Namespace FengariSystem.Windows.Forms

    Public Class WinFormResizer
        Inherits Component
        Implements ISupportInitialize

        Private m_Target As Form = Nothing

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property ReferenceDpi As Integer = 96
        Public Property ReferenceWidth As Integer = 1024
        Public Property ReferenceHeight As Integer = 768
        Public Property SaveTargetBounds As Boolean = False

        Public Property Target As Form
            Get
                Return m_Target
            End Get
            Set(ByVal value As Form)
                If m_Target IsNot Nothing Then RemoveHandler m_Target.Load, AddressOf Target_Load
                m_Target = value
                If m_Target IsNot Nothing Then AddHandler m_Target.Load, AddressOf Target_Load
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Every control of Target is scaled by the screen's width and height over the reference
        ''' ones, and every font by the smaller of the two times ReferenceDpi over the screen's DPI.
        ''' </summary>
        Private Sub Target_Load(ByVal sender As Object, ByVal e As EventArgs)
            Dim Schermo As Rectangle = Screen.FromControl(m_Target).Bounds
            Dim Fattore As New SizeF(CSng(Schermo.Width / ReferenceWidth), CSng(Schermo.Height / ReferenceHeight))
            Dim Dpi As Single
            Using Grafica As Graphics = m_Target.CreateGraphics()
                Dpi = Grafica.DpiX
            End Using
            Dim FattoreFont As Single = Math.Min(Fattore.Width, Fattore.Height) * ReferenceDpi / Dpi
            ' The fonts are read before any is changed, so an inherited font is not scaled twice.
            Dim Fonts As New Dictionary(Of Control, Font)
            Raccogli(m_Target, Fonts)
            For Each Controllo As Control In m_Target.Controls
                Controllo.Scale(Fattore)
            Next
            For Each Coppia In Fonts
                Coppia.Key.Font = New Font(Coppia.Value.FontFamily, Coppia.Value.Size * FattoreFont, Coppia.Value.Style)
            Next
        End Sub

        Private Shared Sub Raccogli(ByVal Controllo As Control, ByVal Fonts As Dictionary(Of Control, Font))
            Fonts(Controllo) = Controllo.Font
            For Each Figlio As Control In Controllo.Controls
                Raccogli(Figlio, Fonts)
            Next
        End Sub

    End Class

End Namespace
