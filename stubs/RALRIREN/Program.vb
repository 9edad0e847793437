' Replaces the RALRIREN service: start-up of the stand-in server (ServiceHost over basicHttpBinding).
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports ZaltaNex.RALRIREN

Public Module Program

    ''' <summary>
    ''' RalrirenServer.exe &lt;address&gt; &lt;datafile&gt; &lt;outfolder&gt;
    ''' Serves ICISM_V0001_001_QB on the address until Enter is pressed or stdin closes.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        If args.Length <> 3 Then
            Console.Error.WriteLine("usage: RalrirenServer.exe <address> <datafile> <outfolder>")
            Return 2
        End If

        Dim address As String = args(0)
        Dim data As StandInData
        Using fs As New FileStream(args(1), FileMode.Open, FileAccess.Read)
            data = DirectCast(New DataContractSerializer(GetType(StandInData)).ReadObject(fs), StandInData)
        End Using

        Dim host As ServiceHost = StartHost(New RalrirenService(data, args(2)), address)
        Console.WriteLine("listening on " & address)
        Console.Out.Flush()

        Console.ReadLine()

        host.Close()
        Return 0
    End Function

    ''' <summary>
    ''' Opens the service on the address over basicHttpBinding with the program's limits; the
    ''' tests start it in their own process the same way.
    ''' </summary>
    Public Function StartHost(ByVal pService As RalrirenService, ByVal pAddress As String) As ServiceHost
        Dim binding As New BasicHttpBinding()
        binding.MaxReceivedMessageSize = Integer.MaxValue
        binding.MaxBufferSize = Integer.MaxValue
        binding.MaxBufferPoolSize = Integer.MaxValue
        binding.ReaderQuotas.MaxArrayLength = Integer.MaxValue
        binding.ReaderQuotas.MaxStringContentLength = Integer.MaxValue
        binding.ReaderQuotas.MaxBytesPerRead = Integer.MaxValue
        binding.ReaderQuotas.MaxNameTableCharCount = Integer.MaxValue
        binding.ReaderQuotas.MaxDepth = Integer.MaxValue
        binding.ReceiveTimeout = TimeSpan.FromMinutes(15)
        binding.SendTimeout = TimeSpan.FromMinutes(15)
        Dim host As New ServiceHost(pService)
        host.AddServiceEndpoint(GetType(ICISM_V0001_001_QB), binding, pAddress)
        host.Open()
        Return host
    End Function

End Module
