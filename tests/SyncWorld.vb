Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports RalrirenServer
Imports ZaltaNex.Melvotor_ITSyncer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test's world: a QuickBooks company file for the QuickBooks stand-in, the RALRIREN stand-in
''' on the tests' loopback address (tests/app.config), the settings file, and the main window. Both
''' start from the stand-ins' sample files; a test edits Company and Data before it runs a cycle.
''' </summary>
Public Class SyncWorld
    Implements IDisposable

    Public Const Address As String = "http://127.0.0.1:8741/RALRIREN"
    Public ReadOnly Folder As String
    Public ReadOnly CompanyFile As String
    Public ReadOnly OutFolder As String
    Public ReadOnly Company As XDocument
    Public ReadOnly Data As StandInData
    ''' <summary>
    ''' The RALRIREN stand-in's service for the next cycle; a test may serve a derived one.
    ''' </summary>
    Public Service As RalrirenService
    Private Host As ServiceHost

    ''' <summary>
    ''' pUploads and pDownloads are the company's UploadTheseEntities and DownloadTheseEntities.
    ''' </summary>
    Public Sub New(ByVal pUploads As String, Optional ByVal pDownloads As String = "")
        Folder = Path.Combine(Path.GetTempPath(), "syncworld-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        CompanyFile = Path.Combine(Folder, "company.xml")
        OutFolder = Path.Combine(Folder, "ralriren")
        Company = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample-company.xml"))
        Using fs As FileStream = File.OpenRead(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample-data.xml"))
            Data = DirectCast(New DataContractSerializer(GetType(StandInData)).ReadObject(fs), StandInData)
        End Using
        Data.Settings.UploadTheseEntities = pUploads
        Data.Settings.DownloadTheseEntities = pDownloads
        RALRIRENCompanyDataPath = Folder
        File.WriteAllLines(Path.Combine(Folder, "RALRIRENConfig.txt"), {"CompanyID=1", "CompanyPW=sample-company-pw", "SoftwarePartnerID=1", "SoftwarePartnerPW=sample-partner-pw", "QBCompanyFile=" & CompanyFile})
        ' What an earlier test left in the program's globals.
        Array.Clear(FromModDateTimeQBDtAR, 0, FromModDateTimeQBDtAR.Length)
        Array.Clear(SyncIDUploadAR, 0, SyncIDUploadAR.Length)
        Array.Clear(SyncIDDownloadAR, 0, SyncIDDownloadAR.Length)
        booUserForcingSync = False
        OnUI(Sub()
                 If formMain IsNot Nothing Then Return
                 formMain = My.MyProject.Forms.frmMain
                 formMain.Show()
                 ' The tests start the cycles themselves.
                 formMain.tmrSync.Enabled = False
             End Sub)
    End Sub

    Private Shared ReadOnly UIWork As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Shared UIThread As Threading.Thread

    ''' <summary>
    ''' Runs pWork on the one thread that owns the main window, as the program does, and waits.
    ''' </summary>
    Public Shared Sub OnUI(ByVal pWork As Action)
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        If UIThread Is Nothing Then
            UIThread = New Threading.Thread(Sub()
                                                For Each a As Action In UIWork.GetConsumingEnumerable
                                                    a()
                                                Next
                                            End Sub) With {.IsBackground = True}
            UIThread.SetApartmentState(Threading.ApartmentState.STA)
            UIThread.Start()
        End If
        UIWork.Add(Sub()
                       Try
                           pWork()
                       Catch ex As Exception
                           failure = ex
                       Finally
                           done.Set()
                       End Try
                   End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Writes the company file on the first cycle, starts the RALRIREN stand-in and runs one sync cycle through
    ''' pRun (the program's DoSyncCycle by default), as the window does.
    ''' </summary>
    Public Function Cycle(Optional ByVal pRun As Func(Of Boolean) = Nothing) As Boolean
        If Not File.Exists(CompanyFile) Then Company.Save(CompanyFile)
        Dim bRet As Boolean
        Host = Program.StartHost(If(Service, New RalrirenService(Data, OutFolder)), Address)
        Try
            OnUI(Sub()
                     ReadConfig()
                     bRet = If(pRun Is Nothing, DoSyncCycle("Test"), pRun())
                 End Sub)
        Finally
            Host.Close()
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' The records of one data contract type that the RALRIREN stand-in received, each with its
    ''' QuickBooks ID (ID) before the record itself.
    ''' </summary>
    Public Function Received(ByVal pType As String) As List(Of XElement)
        Return Rows(pType & ".xml", "Record").Select(Function(r) r.Parent).ToList
    End Function

    ''' <summary>
    ''' The status rows of one table, oldest first.
    ''' </summary>
    Public Function StatusRows(ByVal pTable As String) As List(Of XElement)
        Return Rows("SyncStatus.xml", "SyncStatusRow").Where(Function(r) Value(r, "TableName") = pTable).ToList
    End Function

    Public Function Rows(ByVal pFile As String, ByVal pElement As String) As List(Of XElement)
        Dim sFFN As String = Path.Combine(OutFolder, pFile)
        If Not File.Exists(sFFN) Then Return New List(Of XElement)
        Return XDocument.Load(sFFN).Descendants().Where(Function(e) e.Name.LocalName = pElement).ToList
    End Function

    ''' <summary>
    ''' The text of a record's first member of that name ("" when absent).
    ''' </summary>
    Public Shared Function Value(ByVal pRecord As XElement, ByVal pMember As String) As String
        Dim e As XElement = pRecord.Descendants().FirstOrDefault(Function(d) d.Name.LocalName = pMember)
        Return If(e Is Nothing, "", e.Value)
    End Function

    ''' <summary>
    ''' The values of one member of every company-file record of the given kinds, sorted.
    ''' </summary>
    Public Function CompanyValues(ByVal pMember As String, ParamArray pKinds() As String) As List(Of String)
        Return Company.Root.Elements().Where(Function(e) pKinds.Contains(e.Name.LocalName)).Select(Function(e) e.Element(pMember).Value).OrderBy(Function(s) s).ToList
    End Function

    Public Shared Function Sorted(ByVal pRecords As List(Of XElement), ByVal pMember As String) As List(Of String)
        Return pRecords.Select(Function(r) Value(r, pMember)).OrderBy(Function(s) s).ToList
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If QBOpened Then QBClose()
        Try
            Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub

End Class
