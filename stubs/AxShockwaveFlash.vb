' Plain stand-in for the Flash player control AxShockwaveFlashObjects.AxShockwaveFlash (a renderer,
' not rebuilt): the members that FormEs01 calls. It keeps the values it is given and draws nothing.
Imports System.ComponentModel

Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_Variabili As New Dictionary(Of String, String)
        Private ReadOnly m_Proprieta As New Dictionary(Of String, String)

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub SetVariable(ByVal Nome As String, ByVal Valore As String)
            m_Variabili(Nome) = Valore
        End Sub

        Public Sub TSetProperty(ByVal Bersaglio As String, ByVal Proprieta As Integer, ByVal Valore As String)
            m_Proprieta(Bersaglio & "." & Proprieta) = Valore
        End Sub

    End Class

End Namespace
