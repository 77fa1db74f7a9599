''' <summary>
''' Writes a text document with OpenOffice Writer through its automation interface, late bound.
''' One document at a time: the document, its text and a text cursor are kept between calls.
''' </summary>
Public Class clsOO_Testo

    Private Shared oServiceManager As Object = Nothing
    Private Shared oDocumento As Object = Nothing
    Private Shared oTesto As Object = Nothing
    Private Shared oCursore As Object = Nothing

    ''' <summary>
    ''' True when OpenOffice's service manager can be created.
    ''' </summary>
    Public Shared Function ControllaPresenzaOpenOffice() As Boolean
        Try
            ServiceManager()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function ServiceManager() As Object
        If oServiceManager Is Nothing Then oServiceManager = CreateObject("com.sun.star.ServiceManager")
        Return oServiceManager
    End Function

    Private Shared Function Proprieta(ByVal Nome As String, ByVal Valore As Object) As Object
        Dim oProprieta As Object = ServiceManager().Bridge_GetStruct("com.sun.star.beans.PropertyValue")
        oProprieta.Name = Nome
        oProprieta.Value = Valore
        Return oProprieta
    End Function

    Private Shared Sub CreaDocumento(ByVal Argomenti() As Object)
        Dim oDesktop As Object = ServiceManager().createInstance("com.sun.star.frame.Desktop")
        oDocumento = oDesktop.loadComponentFromURL("private:factory/swriter", "_blank", 0, Argomenti)
        oTesto = oDocumento.getText()
        oCursore = oTesto.createTextCursor()
    End Sub

    ''' <summary>
    ''' A new Writer document, shown to the user.
    ''' </summary>
    Public Shared Sub CreaNuovoDocumento()
        CreaDocumento(New Object() {})
    End Sub

    ''' <summary>
    ''' A new Writer document that is not shown, to be saved.
    ''' </summary>
    Public Shared Sub CreaDocumentoNascosto()
        CreaDocumento(New Object() {Proprieta("Hidden", True)})
    End Sub

    Public Shared Sub InserisciData()
        ScriviTesto(Format(Date.Today, "dd/MM/yyyy"), 0)
    End Sub

    Public Shared Sub InserisciTitolo(ByVal Titolo As String)
        ScriviTesto(Titolo, 3)
    End Sub

    ''' <summary>
    ''' Testo as a paragraph of its own at the cursor. Allineamento is the ParaAdjust value: 0 left,
    ''' 1 right, 3 centre.
    ''' </summary>
    Public Shared Sub ScriviTesto(ByVal Testo As String, ByVal Allineamento As Integer)
        oCursore.setPropertyValue("ParaAdjust", Allineamento)
        oTesto.insertString(oCursore, Testo, False)
        ' 0 is the paragraph break.
        oTesto.insertControlCharacter(oCursore, 0, False)
    End Sub

    ''' <summary>
    ''' A new text cursor; it starts at the beginning of the text.
    ''' </summary>
    Public Shared Sub Crea_OggCursoreTesto()
        oCursore = oTesto.createTextCursor()
    End Sub

    Public Shared Sub CursoreInFondo()
        oCursore.gotoEnd(False)
    End Sub

    ''' <summary>
    ''' Asks for a file name and saves the document there as PDF; Annulla saves nothing.
    ''' </summary>
    Public Shared Sub SalvaPDF()
        Using Dialogo As New SaveFileDialog()
            Dialogo.Filter = "Documento PDF (*.pdf)|*.pdf"
            Dialogo.DefaultExt = "pdf"
            If Dialogo.ShowDialog() <> DialogResult.OK Then Exit Sub
            oDocumento.storeToURL(New Uri(Dialogo.FileName).AbsoluteUri, New Object() {Proprieta("FilterName", "writer_pdf_Export")})
        End Using
    End Sub

    Public Shared Sub ChiudiDocumento()
        oDocumento.close(True)
    End Sub

End Class
