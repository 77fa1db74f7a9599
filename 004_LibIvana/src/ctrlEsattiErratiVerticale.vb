''' <summary>
''' Score of right and wrong answers, stacked vertically: each caption over its count, then the
''' picture of the last answer.
''' </summary>
Public Class ctrlEsattiErratiVerticale

    Private m_QuantiEsatti As Integer = 0
    Private m_QuantiErrati As Integer = 0
    Private m_ImmagineSi As Image = Nothing
    Private m_ImmagineNo As Image = Nothing

    Public Property StringaEsatti() As String
        Get
            Return LabelEsatti.Text
        End Get
        Set(ByVal value As String)
            LabelEsatti.Text = value
        End Set
    End Property

    Public Property StringaErrati() As String
        Get
            Return LabelErrati.Text
        End Get
        Set(ByVal value As String)
            LabelErrati.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Colour of the captions and of the counts.
    ''' </summary>
    Public Property ColoreEtichette() As Color
        Get
            Return LabelEsatti.ForeColor
        End Get
        Set(ByVal value As Color)
            For Each Etichetta As Label In Etichette()
                Etichetta.ForeColor = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Font size of the captions and of the counts.
    ''' </summary>
    Public Property DimensioneFont() As Single
        Get
            Return LabelEsatti.Font.Size
        End Get
        Set(ByVal value As Single)
            For Each Etichetta As Label In Etichette()
                Etichetta.Font = New Font(Etichetta.Font.FontFamily, value, Etichetta.Font.Style)
            Next
        End Set
    End Property

    Public ReadOnly Property QuantiEsatti() As Integer
        Get
            Return m_QuantiEsatti
        End Get
    End Property

    Public ReadOnly Property QuantiErrati() As Integer
        Get
            Return m_QuantiErrati
        End Get
    End Property

    ''' <summary>
    ''' Both counts back to 0, and no picture.
    ''' </summary>
    Public Sub Azzera()
        m_QuantiEsatti = 0 : m_QuantiErrati = 0
        MostraConteggi()
        NessunaFaccia()
    End Sub

    Public Sub Esatto()
        m_QuantiEsatti += 1
        MostraConteggi()
        PictureBoxFaccia.Image = m_ImmagineSi
    End Sub

    Public Sub Errato()
        m_QuantiErrati += 1
        MostraConteggi()
        PictureBoxFaccia.Image = m_ImmagineNo
    End Sub

    Public Sub NessunaFaccia()
        PictureBoxFaccia.Image = Nothing
    End Sub

    ''' <summary>
    ''' Loads the pictures shown by Esatto and Errato from these image files; "" means no picture.
    ''' </summary>
    Public Sub ImpostaImmagini(ByVal ImmagineSi As String, ByVal ImmagineNo As String)
        m_ImmagineSi = If(ImmagineSi = "", Nothing, Image.FromFile(ImmagineSi))
        m_ImmagineNo = If(ImmagineNo = "", Nothing, Image.FromFile(ImmagineNo))
    End Sub

    ''' <summary>
    ''' The captions and the counts.
    ''' </summary>
    Private Function Etichette() As Label()
        Return {LabelEsatti, LabelQuantiEsatti, LabelErrati, LabelQuantiErrati}
    End Function

    Private Sub MostraConteggi()
        LabelQuantiEsatti.Text = m_QuantiEsatti.ToString
        LabelQuantiErrati.Text = m_QuantiErrati.ToString
    End Sub

End Class
