' Plain stand-in for OpenOffice (a host program, not rebuilt): the service manager that
' CreateObject("com.sun.star.ServiceManager") gives, and the objects behind it, with only the UNO
' calls that clsOO_Testo makes. A document keeps its paragraphs; one loaded without Hidden = True
' shows them in a plain window as they are written. storeToURL writes the plain text, UTF-8, to
' the file of the file:/// URL: there is no PDF rendering.
Imports System.Runtime.InteropServices
Imports System.Text

Namespace OpenOffice

    <ProgId("com.sun.star.ServiceManager")>
    Public Class ServiceManager

        Public Function createInstance(ByVal ServiceName As String) As Object
            If ServiceName = "com.sun.star.frame.Desktop" Then Return New Desktop()
            Throw New ArgumentException("Servizio non disponibile: " & ServiceName)
        End Function

        Public Function Bridge_GetStruct(ByVal StructName As String) As Object
            If StructName = "com.sun.star.beans.PropertyValue" Then Return New PropertyValue()
            Throw New ArgumentException("Struttura non disponibile: " & StructName)
        End Function

    End Class

    Public Class PropertyValue
        Public Name As String = ""
        Public Value As Object = Nothing
    End Class

    Public Class Desktop

        ''' <summary>
        ''' Only new Writer documents ("private:factory/swriter").
        ''' </summary>
        Public Function loadComponentFromURL(ByVal URL As String, ByVal TargetFrameName As String, ByVal SearchFlags As Integer, ByVal Arguments() As Object) As Object
            If URL <> "private:factory/swriter" Then Throw New ArgumentException("Documento non disponibile: " & URL)
            Dim Nascosto As Boolean = Arguments.Cast(Of PropertyValue).Any(Function(P) P.Name = "Hidden" AndAlso CBool(P.Value))
            Return New TextDocument(Not Nascosto)
        End Function

    End Class

    Public Class TextDocument

        Private ReadOnly m_Testo As New Text(Me)
        Private ReadOnly m_Finestra As Form = Nothing
        Private ReadOnly m_Pagina As RichTextBox = Nothing
        Private m_DaMostrare As Boolean = False

        Friend Sub New(ByVal Visibile As Boolean)
            If Not Visibile Then Exit Sub
            m_Finestra = New Form With {.Text = "Senza nome - OpenOffice Writer", .ClientSize = New Size(640, 720)}
            m_Pagina = New RichTextBox With {.Name = "Pagina", .Dock = DockStyle.Fill, .ReadOnly = True, .BackColor = Color.White}
            m_Finestra.Controls.Add(m_Pagina)
            m_Finestra.Show()
        End Sub

        Public Function getText() As Object
            Return m_Testo
        End Function

        Public Sub storeToURL(ByVal URL As String, ByVal Arguments() As Object)
            IO.File.WriteAllText(New Uri(URL).LocalPath, String.Join(Environment.NewLine, m_Testo.Paragrafi), New UTF8Encoding(False))
        End Sub

        Public Sub close(ByVal DeliverOwnership As Boolean)
            If m_Finestra IsNot Nothing Then m_Finestra.Close()
        End Sub

        ''' <summary>
        ''' Asks for the page to be shown again once the writing is over, when the window's messages
        ''' run: one redraw for many writes.
        ''' </summary>
        Friend Sub Aggiorna()
            If m_Pagina Is Nothing OrElse m_Pagina.IsDisposed OrElse m_DaMostrare Then Exit Sub
            m_DaMostrare = True
            m_Pagina.BeginInvoke(New MethodInvoker(AddressOf Mostra))
        End Sub

        ''' <summary>
        ''' Shows the paragraphs again, each with its alignment.
        ''' </summary>
        Private Sub Mostra()
            m_DaMostrare = False
            If m_Pagina.IsDisposed Then Exit Sub
            m_Pagina.Text = String.Join(vbLf, m_Testo.Paragrafi)
            Dim Inizio As Integer = 0
            ' The new text is all left aligned, so only the other paragraphs are set.
            For I As Integer = 0 To m_Testo.Paragrafi.Count - 1
                m_Pagina.Select(Inizio, m_Testo.Paragrafi(I).Length)
                Select Case m_Testo.Allineamenti(I)
                    Case 1 : m_Pagina.SelectionAlignment = HorizontalAlignment.Right
                    Case 3 : m_Pagina.SelectionAlignment = HorizontalAlignment.Center
                End Select
                Inizio += m_Testo.Paragrafi(I).Length + 1
            Next
            m_Pagina.Select(0, 0)
        End Sub

    End Class

    ''' <summary>
    ''' The document's text: paragraphs, each with its ParaAdjust.
    ''' </summary>
    Public Class Text

        Friend ReadOnly Paragrafi As New List(Of String) From {""}
        Friend ReadOnly Allineamenti As New List(Of Integer) From {0}
        Private ReadOnly m_Documento As TextDocument

        Friend Sub New(ByVal Documento As TextDocument)
            m_Documento = Documento
        End Sub

        ''' <summary>
        ''' A new cursor at the start of the text.
        ''' </summary>
        Public Function createTextCursor() As Object
            Return New TextCursor(Me)
        End Function

        Public Sub insertString(ByVal Cursor As Object, ByVal Stringa As String, ByVal Absorb As Boolean)
            Dim Cursore As TextCursor = CType(Cursor, TextCursor)
            Paragrafi(Cursore.Paragrafo) = Paragrafi(Cursore.Paragrafo).Insert(Cursore.Posizione, Stringa)
            Cursore.Posizione += Stringa.Length
            m_Documento.Aggiorna()
        End Sub

        ''' <summary>
        ''' Only 0, the paragraph break: the new paragraph takes the alignment of the one it splits.
        ''' </summary>
        Public Sub insertControlCharacter(ByVal Cursor As Object, ByVal ControlCharacter As Integer, ByVal Absorb As Boolean)
            If ControlCharacter <> 0 Then Throw New ArgumentException("Carattere di controllo non disponibile")
            Dim Cursore As TextCursor = CType(Cursor, TextCursor)
            Dim Riga As String = Paragrafi(Cursore.Paragrafo)
            Paragrafi(Cursore.Paragrafo) = Riga.Substring(0, Cursore.Posizione)
            Paragrafi.Insert(Cursore.Paragrafo + 1, Riga.Substring(Cursore.Posizione))
            Allineamenti.Insert(Cursore.Paragrafo + 1, Allineamenti(Cursore.Paragrafo))
            Cursore.Paragrafo += 1 : Cursore.Posizione = 0
            m_Documento.Aggiorna()
        End Sub

    End Class

    Public Class TextCursor

        Friend Paragrafo As Integer = 0
        Friend Posizione As Integer = 0
        Private ReadOnly m_Testo As Text

        Friend Sub New(ByVal Testo As Text)
            m_Testo = Testo
        End Sub

        Public Sub gotoEnd(ByVal Expand As Boolean)
            Paragrafo = m_Testo.Paragrafi.Count - 1
            Posizione = m_Testo.Paragrafi(Paragrafo).Length
        End Sub

        ''' <summary>
        ''' Only ParaAdjust, the alignment of the cursor's paragraph.
        ''' </summary>
        Public Sub setPropertyValue(ByVal PropertyName As String, ByVal Value As Object)
            If PropertyName <> "ParaAdjust" Then Throw New ArgumentException("Proprietà non disponibile: " & PropertyName)
            m_Testo.Allineamenti(Paragrafo) = CInt(Value)
        End Sub

    End Class

End Namespace
