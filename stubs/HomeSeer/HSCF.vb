' Stand-in for HomeSeer's HSCF communication library: a service client whose proxy carries
' each interface call over a TCP connection to a service application, which runs the call on
' its service object and sends back the result or the exception. A message is a 4-byte length
' followed by the BinaryFormatter bytes of an ScsMessage.

Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports HSCF.Communication.Scs.Communication
Imports HSCF.Communication.Scs.Communication.EndPoints.Tcp

Namespace HSCF.Communication.Scs.Communication

    Public Enum CommunicationStates
        Disconnected
        Connected
    End Enum

    <Serializable>
    Public Class ScsMessage
        Public MethodName As String
        Public Arguments As Object()
        Public ReturnValue As Object
        Public Fault As Exception
    End Class

    Public Module ScsWire

        Public Sub Send(stream As Stream, message As ScsMessage)
            ' Length and body go out in one write, so that the small length is not held back.
            Dim buffer As New MemoryStream()
            buffer.Write(BitConverter.GetBytes(0), 0, 4)
            Dim formatter As New BinaryFormatter()
            formatter.Serialize(buffer, message)
            Dim data As Byte() = buffer.ToArray()
            BitConverter.GetBytes(data.Length - 4).CopyTo(data, 0)
            stream.Write(data, 0, data.Length)
        End Sub

        ''' <summary>Nothing when the other side has closed the connection.</summary>
        Public Function Receive(stream As Stream) As ScsMessage
            Dim header As Byte() = ReadExactly(stream, 4)
            If header Is Nothing Then Return Nothing
            Dim body As Byte() = ReadExactly(stream, BitConverter.ToInt32(header, 0))
            If body Is Nothing Then Return Nothing
            Dim formatter As New BinaryFormatter()
            Return CType(formatter.Deserialize(New MemoryStream(body)), ScsMessage)
        End Function

        Private Function ReadExactly(stream As Stream, count As Integer) As Byte()
            Dim data(count - 1) As Byte
            Dim done As Integer = 0
            While done < count
                Dim read As Integer = stream.Read(data, done, count - done)
                If read <= 0 Then Return Nothing
                done += read
            End While
            Return data
        End Function

    End Module

End Namespace

Namespace HSCF.Communication.Scs.Communication.EndPoints.Tcp

    Public Class ScsTcpEndPoint
        Public ReadOnly IpAddress As String
        Public ReadOnly TcpPort As Integer

        Public Sub New(ipAddress As String, port As Integer)
            Me.IpAddress = ipAddress
            TcpPort = port
        End Sub
    End Class

End Namespace

Namespace HSCF.Communication.ScsServices.Client

    Public Interface IScsServiceClient(Of T)
        Inherits IDisposable
        Event Disconnected As EventHandler
        ReadOnly Property CommunicationState As CommunicationStates
        ReadOnly Property ServiceProxy As T
        Sub Connect()
        Sub Disconnect()
    End Interface

    Public Class ScsServiceClientBuilder
        ''' <summary>
        ''' The clientObject argument is ignored, so the server has no way to call back into this
        ''' client. In HSCF, that object receives the calls the server makes to the client.
        ''' </summary>
        Public Shared Function CreateClient(Of T)(endPoint As ScsTcpEndPoint, clientObject As Object) As IScsServiceClient(Of T)
            Return New ScsServiceClient(Of T)(endPoint)
        End Function
    End Class

    Friend Class ScsServiceClient(Of T)
        Implements IScsServiceClient(Of T)

        Private ReadOnly EndPoint As ScsTcpEndPoint
        Private ReadOnly CallLock As New Object
        Private Connection As TcpClient
        Private Answers As BlockingCollection(Of ScsMessage)
        Private State As CommunicationStates = CommunicationStates.Disconnected

        Public Event Disconnected As EventHandler Implements IScsServiceClient(Of T).Disconnected

        Public Sub New(endPoint As ScsTcpEndPoint)
            Me.EndPoint = endPoint
        End Sub

        Public ReadOnly Property CommunicationState As CommunicationStates Implements IScsServiceClient(Of T).CommunicationState
            Get
                Return State
            End Get
        End Property

        Public ReadOnly Property ServiceProxy As T Implements IScsServiceClient(Of T).ServiceProxy
            Get
                Return CType(New ScsServiceProxy(Of T)(Me).GetTransparentProxy(), T)
            End Get
        End Property

        Public Sub Connect() Implements IScsServiceClient(Of T).Connect
            Connection = New TcpClient()
            Connection.Connect(EndPoint.IpAddress, EndPoint.TcpPort)
            Answers = New BlockingCollection(Of ScsMessage)
            State = CommunicationStates.Connected
            Dim reader As New Thread(AddressOf ReadAnswers)
            reader.IsBackground = True
            reader.Start(Connection.GetStream())
        End Sub

        Private Sub ReadAnswers(stream As Object)
            Try
                Do
                    Dim answer As ScsMessage = Receive(CType(stream, Stream))
                    If answer Is Nothing Then Exit Do
                    Answers.Add(answer)
                Loop
            Catch ex As Exception
            End Try
            Drop()
        End Sub

        Private Sub Drop()
            SyncLock Me
                If State = CommunicationStates.Disconnected Then Exit Sub
                State = CommunicationStates.Disconnected
                Connection.Close()
                Answers.CompleteAdding()
            End SyncLock
            RaiseEvent Disconnected(Me, EventArgs.Empty)
        End Sub

        Public Sub Disconnect() Implements IScsServiceClient(Of T).Disconnect
            Drop()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Drop()
        End Sub

        Friend Function CallService(methodName As String, arguments As Object()) As Object
            SyncLock CallLock
                If State <> CommunicationStates.Connected Then Throw New InvalidOperationException("The client is not connected to the server.")
                Send(Connection.GetStream(), New ScsMessage With {.MethodName = methodName, .Arguments = arguments})
                Dim answer As ScsMessage = Nothing
                ' Waits for the answer with no time limit. HSCF instead gives up on a remote call
                ' after a timeout, which defaults to one minute.
                If Not Answers.TryTake(answer, Timeout.Infinite) Then Throw New IOException("The server closed the connection.")
                If answer.Fault IsNot Nothing Then Throw answer.Fault
                Return answer.ReturnValue
            End SyncLock
        End Function

    End Class

    Friend Class ScsServiceProxy(Of T)
        Inherits RealProxy

        Private ReadOnly Client As ScsServiceClient(Of T)

        Public Sub New(client As ScsServiceClient(Of T))
            MyBase.New(GetType(T))
            Me.Client = client
        End Sub

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim request As IMethodCallMessage = CType(msg, IMethodCallMessage)
            Try
                Return New ReturnMessage(Client.CallService(request.MethodName, request.Args), Nothing, 0, request.LogicalCallContext, request)
            Catch ex As Exception
                Return New ReturnMessage(ex, request)
            End Try
        End Function
    End Class

End Namespace

Namespace HSCF.Communication.ScsServices.Service

    Public Class ScsServiceBuilder
        Public Shared Function CreateService(endPoint As ScsTcpEndPoint) As ScsServiceApplication
            Return New ScsServiceApplication(endPoint)
        End Function
    End Class

    Public Class ScsServiceApplication
        Private ReadOnly Listener As TcpListener
        Private ServiceType As Type
        Private Service As Object

        Public Sub New(endPoint As ScsTcpEndPoint)
            Listener = New TcpListener(IPAddress.Parse(endPoint.IpAddress), endPoint.TcpPort)
        End Sub

        ''' <summary>
        ''' Holds a single service and silently replaces any earlier one. HSCF keeps one service per
        ''' interface, throws when the same interface is added twice, and requires the service class
        ''' to derive from its ScsService base class.
        ''' </summary>
        Public Sub AddService(Of TServiceInterface, TServiceClass As TServiceInterface)(service As TServiceClass)
            ServiceType = GetType(TServiceInterface)
            Me.Service = service
        End Sub

        Public Sub Start()
            Listener.Start()
            Dim accepter As New Thread(AddressOf AcceptClients)
            accepter.IsBackground = True
            accepter.Start()
        End Sub

        Public Sub [Stop]()
            ' Only stops accepting new connections, so connections already being served stay open.
            ' HSCF's Stop also disconnects every connected client.
            Listener.Stop()
        End Sub

        Private Sub AcceptClients()
            Try
                Do
                    Dim client As TcpClient = Listener.AcceptTcpClient()
                    Dim server As New Thread(AddressOf Serve)
                    server.IsBackground = True
                    server.Start(client)
                Loop
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            End Try
        End Sub

        Private Sub Serve(client As Object)
            Using connection As TcpClient = CType(client, TcpClient)
                Dim stream As NetworkStream = connection.GetStream()
                Try
                    Do
                        Dim request As ScsMessage = Receive(stream)
                        If request Is Nothing Then Exit Do
                        Dim answer As New ScsMessage
                        Try
                            SyncLock Service
                                answer.ReturnValue = ServiceType.GetMethod(request.MethodName).Invoke(Service, request.Arguments)
                            End SyncLock
                        Catch ex As TargetInvocationException
                            answer.Fault = ex.InnerException
                        Catch ex As Exception
                            answer.Fault = ex
                        End Try
                        Send(stream, answer)
                    Loop
                Catch ex As IOException
                End Try
            End Using
        End Sub
    End Class

End Namespace
