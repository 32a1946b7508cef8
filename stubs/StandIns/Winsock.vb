' Stand-in for the Winsock ActiveX control (AxMSWinsockLib, MSWinsockLib), which needs COM:
' a TCP client over System.Net.Sockets with only the members that frmDDNS calls.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports MSWinsockLib

Namespace MSWinsockLib

    Public Enum ProtocolConstants
        sckTCPProtocol = 0
    End Enum

    Public Enum StateConstants
        sckClosed = 0
        sckConnecting = 6
        sckConnected = 7
        sckClosing = 8
        sckError = 9
    End Enum

End Namespace

Namespace AxMSWinsockLib

    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Public bytesTotal As Integer

        Public Sub New(ByVal bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

    Public Class DMSWinsockControlEvents_ErrorEvent
        Public description As String

        Public Sub New(ByVal description As String)
            Me.description = description
        End Sub
    End Class

    ''' <summary>
    ''' The Winsock control: Connect does not block; ConnectEvent, DataArrival and Error are raised
    ''' on the thread that called Connect (the form's UI thread).
    ''' </summary>
    Public Class AxWinsock
        Inherits Control
        Implements ISupportInitialize

        Private m_Socket As Socket
        Private m_Context As SynchronizationContext
        Private ReadOnly m_Received As New StringBuilder()
        Private ReadOnly m_Buffer(4095) As Byte

        Public Property OcxState As AxHost.State
        Public Property RemoteHost As String = ""
        Public Property RemotePort As Integer
        Public Property Protocol As MSWinsockLib.ProtocolConstants
        Public ReadOnly Property CtlState As Short = StateConstants.sckClosed

        Public Event ConnectEvent As EventHandler
        Public Event DataArrival(ByVal sender As Object, ByVal e As DMSWinsockControlEvents_DataArrivalEvent)
        Public Event [Error](ByVal sender As Object, ByVal e As DMSWinsockControlEvents_ErrorEvent)

        Public Sub New()
            Visible = False
        End Sub

        Public ReadOnly Property LocalIP As String
            Get
                ' This reads the address the socket is bound to, so it throws before Connect. The
                ' Winsock control's LocalIP gives the machine's address at any time.
                Return CType(m_Socket.LocalEndPoint, IPEndPoint).Address.ToString()
            End Get
        End Property

        Public Sub Connect()
            Close()
            m_Context = If(SynchronizationContext.Current, New WindowsFormsSynchronizationContext())
            ' Always TCP, whatever Protocol holds. The Winsock control also offers UDP.
            Dim s As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            m_Socket = s
            _CtlState = StateConstants.sckConnecting
            Try
                s.BeginConnect(RemoteHost, RemotePort, Sub(ar) Connected(s, ar), Nothing)
            Catch ex As Exception
                Failed(s, ex)
            End Try
        End Sub

        Public Sub Close()
            Dim s As Socket = m_Socket
            m_Socket = Nothing
            _CtlState = StateConstants.sckClosed
            SyncLock m_Received
                m_Received.Clear()
            End SyncLock
            If s IsNot Nothing Then s.Close()
        End Sub

        Public Sub SendData(ByVal data As String)
            m_Socket.Send(Encoding.Default.GetBytes(data))
        End Sub

        ''' <summary>Everything that has arrived and has not been read yet.</summary>
        Public Sub GetData(ByRef data As String)
            SyncLock m_Received
                data = m_Received.ToString()
                m_Received.Clear()
            End SyncLock
        End Sub

        Private Sub Connected(ByVal s As Socket, ByVal ar As IAsyncResult)
            Try
                s.EndConnect(ar)
            Catch ex As Exception
                Failed(s, ex)
                Return
            End Try
            Raise(s, Sub()
                         _CtlState = StateConstants.sckConnected
                         RaiseEvent ConnectEvent(Me, EventArgs.Empty)
                     End Sub)
            Receive(s)
        End Sub

        Private Sub Receive(ByVal s As Socket)
            Try
                s.BeginReceive(m_Buffer, 0, m_Buffer.Length, SocketFlags.None, Sub(ar) Received(s, ar), Nothing)
            Catch ex As Exception
                Failed(s, ex)
            End Try
        End Sub

        Private Sub Received(ByVal s As Socket, ByVal ar As IAsyncResult)
            Dim count As Integer
            Try
                count = s.EndReceive(ar)
            Catch ex As Exception
                Failed(s, ex)
                Return
            End Try
            If count = 0 Then
                ' A remote close only moves the state to sckClosing here. The Winsock control also
                ' raises its Close event then, and this stub has no such event.
                Raise(s, Sub() _CtlState = StateConstants.sckClosing)
                Return
            End If
            SyncLock m_Received
                m_Received.Append(Encoding.Default.GetString(m_Buffer, 0, count))
            End SyncLock
            Raise(s, Sub()
                         Dim waiting As Integer = m_Received.Length
                         If waiting > 0 Then RaiseEvent DataArrival(Me, New DMSWinsockControlEvents_DataArrivalEvent(waiting))
                     End Sub)
            Receive(s)
        End Sub

        Private Sub Failed(ByVal s As Socket, ByVal ex As Exception)
            Raise(s, Sub()
                         _CtlState = StateConstants.sckError
                         RaiseEvent [Error](Me, New DMSWinsockControlEvents_ErrorEvent(ex.Message))
                     End Sub)
        End Sub

        ''' <summary>Runs the action on the caller's thread, unless the socket has been closed or replaced since.</summary>
        Private Sub Raise(ByVal s As Socket, ByVal action As Action)
            m_Context.Post(Sub(state)
                               If s Is m_Socket Then action()
                           End Sub, Nothing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
