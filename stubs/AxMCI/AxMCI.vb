' Plain stand-in for the Multimedia MCI ActiveX control (AxMCI.AxMMControl), the sound device
' that frmMain drives. A device is not rebuilt here: the control keeps what it is told and
' plays nothing. It is a plain Control, as an AxHost subclass throws on Mono.
Imports System.Windows.Forms

Namespace AxMCI
    Public Class AxMMControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        Public OcxState As AxHost.State
        Public Notify As Boolean
        Public Wait As Boolean
        Public Shareable As Boolean
        Public DeviceType As String
        Public FileName As String
        Public Command As String
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
