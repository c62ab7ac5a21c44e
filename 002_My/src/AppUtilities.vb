' Holds the program's shared state as public module fields, together with helpers that other code
' calls directly. The helpers check reachability by pinging a list of hosts and read the time over
' NTP (UDP) or the daytime service (TCP). Others read hardware identifiers through WMI, rebuild a
' database table with renumbered rows, check the registry for prerequisites and open help files.
' Hosts, queries, registry keys, messages and file names all come from EnvironmentProbe.dgh calls.
' FileTypeCode picks which prompt, download target or help file is used, so it must be set before
' CheckAndInstallPrerequisite or ShowHelpTopic runs.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Net
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports System.Threading
Imports System.Management
Imports System.Resources
Imports System.Globalization

Partial Module AppUtilities

#Region " Declarations "
    Public ConnStringPrefix As String                'server connection string (part 1)
    Public ConnStringMiddle As String                'server connection string (part 2)
    Public ConnStringSuffix As String                'server connection string (part 3)
    ''' <summary>
    ''' Connection is built once, when the module initializes, from whatever the three parts hold at
    ''' that moment; assigning the parts later does not change its connection string.
    ''' </summary>
    Public Connection As New SqlConnection(ConnStringPrefix & ConnStringMiddle & ConnStringSuffix)  'server connection 
    Public DbAdapter As SqlDataAdapter
    Public DataSetCache As DataSet
    Public CommandText As String
    Public IsConnected As Boolean = False
    Public TotalBytes As Long = 0,
           FileSizeBytes As Long = 0
    Public LoadFactor As Single = 0
    Public PendingText As String
    Public SecondaryText As String
    Public PrimaryCode As Short
    Public SecondaryCode As Short
    Public IsInitialized As Boolean
    ' The texts come from the language file. Until LoadLocalizedTexts has read it, every text
    ' up to the highest number the forms read (2427) shows empty rather than missing: a blank,
    ' as the screens that drop a text's last character (Left(t, Len(t) - 1)) need one.
    Public Messages() As String = Enumerable.Repeat(" ", 2428).ToArray()
    Public StatusText As String
    Public FileTypeCode As Short
    Public ColumnMode As Short
    Public LastErrorCode As Short
    Public IsTrialMode As Boolean
    ''' <summary>
    ''' VB array bounds are upper indexes, so Labels(62) has 63 elements, 0 through 62; StateCodes,
    ''' StateCounts and StateNames below likewise have 51.
    ''' </summary>
    Public Labels(62) As String
    Public RetryCount As Integer
    Public PrimaryLevel As Short
    Public SecondaryLevel As Short
    Public ItemCount As Short
    Public IsLocked As Boolean
    Public IsVerified As Boolean
    Public StateCodes(50) As Integer
    Public WeightMatrix(,) As Double
    Public FileIndex As Short
    Public ColumnCount As Short
    Public StateCounts(50) As Integer
    Public StartIndex As Short
    Public EndIndex As Short
    Public OutputPath As String
    Public ScoreMatrix(,) As Double
    Public ConnectFailureCode As Short
    Public Mode As Short
    ''' <summary>
    ''' Twenty-one slots, indexes 0 through 20.
    ''' </summary>
    Public TimestampBuffer(20) As Long
    Public OutputPath2 As String
    Public OffsetX As Short
    Public OffsetY As Short
    Public ElapsedSeconds As Integer
    Public NetworkTimeText As String
    Public TimeSourceName As String
    Public Priority As Short
    Public IsEnabled As Boolean
    Public DatabaseFilePath As String
    ''' <summary>
    ''' Four slots, indexes 0 through 3.
    ''' </summary>
    Public Fields(3) As String
    Public IsAdvanced As Boolean = False
    Public IsUpdateAvailable As Boolean = False
    Public BatchSize As Short
    Public BatchIndex As Short
    ''' <summary>
    ''' Evaluated once at startup: the machine-wide application data folder with a fixed suffix
    ''' appended, shared by all users of the machine.
    ''' </summary>
    Public CommonDataPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353587976)
    Public LastStatusMessage As String
    Public ComputerName As String
    Public DomainName As String
    Public MaxItems As Integer = 100
    Public MinValue As Short
    Public MaxValue As Short
    Public LevelIndex As Byte
    Public StateNames(50) As String
    ''' <summary>
    ''' Six slots, indexes 0 through 5.
    ''' </summary>
    Public DurationSlots(5) As Long
    Public ZoomLevel As Short
    Public TabIndex As Short
    Public IsDirty As Boolean
    Public LeftMargin As Short
    Public TopMargin As Short
    Public ReportTitle As String
    Public ColumnNames() As String
    Public ElapsedTicks As Long
    Public RowLabels() As String
    Public HeaderText As String
    Public FooterText As String
    Public ExportBuffer As String
    Public FileExtension As String
    Public SearchTerms() As String
    Public SortColumn As Short
    Public IsSorted As Boolean
    Public IsFiltered As Boolean
    Public FilterText As String
    Public PageNumber As Short
    Public PageCount As Short
    Public ExcludedNames() As String
    Public ExportFormat As Byte
    Public IncludeHeaders As Boolean
    Public IncludeTotals As Boolean
    Public Precision As Byte
    Public InputLength As Integer
    Public OutputLength As Integer
    Public DefaultPrecision As Byte = 10
    Public RedValue As Byte
    Public GreenValue As Byte
    Public BlueValue As Byte
    Public AlphaValue As Byte
    Public Threshold As Double

    ''' <summary>
    ''' Auto makes the runtime pick the ANSI or Unicode export of GetDiskFreeSpace. The free bytes
    ''' on a volume are sectors per cluster times bytes per sector times free clusters, for example
    ''' 8 × 512 × 1000 = 4,096,000 bytes.
    ''' </summary>
    Private Declare Auto Function GetDiskFreeSpace Lib "kernel32.dll" Alias "GetDiskFreeSpace" (ByVal lpRootPathName As String, ByRef lpSectorsPerCluster As UInteger,
ByRef lpBytesPerSector As UInteger, ByRef lpNumberOfFreeClusters As UInteger, ByRef lpTotalNumberOfClusters As UInteger) As Boolean

    Public IsAutoSave As Boolean
    Public IsReadOnly As Boolean
    Public HasRunOnce As Boolean = False
    Public DataFolderPath As String
    Public IsDebugMode As Boolean
    Public IsVerbose As Boolean
    Public LicenseChecked As Boolean
    Public IsCompressed As Boolean
    Public BackupPath As String
    Public ExpectedToken As String
    Public IsEncrypted As Boolean
    Public IsOfflineAllowed As Boolean
    Public IsValidated As Boolean
    ''' <summary>
    ''' Both delimiters start from the same string and differ only if one is reassigned later.
    ''' </summary>
    Public DefaultDelimiter As String = EnvironmentProbe.dgh(-354057707)
    Public FallbackDelimiter As String = EnvironmentProbe.dgh(-354057707)
    Public Resources As ResourceManager
    Public CurrentCulture As CultureInfo
    Public ApplicationTitle As String
    Public ApplicationVersion As String
    Public LicenseLevel As Short
    Public LicenseFlags As Byte

    Public IsDiagnosticMode As Boolean = False, IsAdminMode As Boolean = False, IsOfflineMode As Boolean = False
    Public NetworkTimeSeconds As Long
    Public NetworkTimeStatus As String
    ''' <summary>
    ''' Five messages, indexes 0 through 4.
    ''' </summary>
    Public ErrorMessages(4) As String
    Public ErrorCount As Integer
    Public IsPrinting As Boolean = False, IsExporting As Boolean = False
    Public WarningCount As Byte
    Public HasUnsavedChanges As Boolean = False, IsLoggedIn As Boolean = False
    Public IsRefreshing As Boolean = False, IsSearching As Boolean = False
    Public LastError As String
    Public IsCancelled As Boolean = False, IsBusy As Boolean = False
    Public SelectedIndex As Short = 0, HoverIndex As Short = 0
    Public LastScriptError As String = String.Empty

    Public IsHighlighted As Boolean = False
    Public IsExpanded As Boolean = False
    Public IsChecked As Boolean = False
    Public IsVisible As Boolean = True
    Public IsResizing As Boolean = False
    Public IsDragging As Boolean = False
    Public IsFocused As Boolean = False
    ''' <summary>
    ''' Holds a boxed Boolean, so readers must convert it back before testing it.
    ''' </summary>
    Public BoxedFlag As Object = False

    Public BaselineMatrix(,) As Double

    Public IsCollapsed As Boolean = False

    Public IsEnabledByDefault As Boolean = True
#End Region

    Public IsCalibrated As Boolean
    Public IsSelectionLocked As Boolean = False
    Public DefaultWidth As Short = 150
    Public LineCount As Integer = 0, CharCount As Integer = 0, WordCount As Integer = 0, PixelCount As Integer = 0
    Public StartValue As Double = 0
    Public EndValue As Double = 0
    Public StepSize As Short = 0
    Public IterationCount As Integer = 0
    Public SearchKeyword As String = String.Empty
    ''' <summary>
    ''' Nothing for a Color structure gives its default value, the same as Color.Empty, and the same
    ''' holds for BorderColor.
    ''' </summary>
    Public HighlightColor As Color = Nothing
    Public BorderColor As Color = Nothing
    Public IsAnimated As Boolean = False
    Public DisplayMode As Short = 0
    Public MinRows As Integer = 0, MaxRows As Integer = 0, TotalRows As Integer = 0
    Public PreviewText As String = String.Empty
    Public IsPreviewMode As Boolean = False
    Public IsPrintPreview As Boolean = False
    Public PendingFiles As New List(Of String)
    Public IsQueued As Boolean = False

#Region " Report values "
    Public ReportHeaders() As String

    ''' <summary>
    ''' The single As Double applies to every name in the list, so all four are Double arrays; they
    ''' stay Nothing until they are sized.
    ''' </summary>
    Public MeanValues(), DeviationValues(), MinimumValues(), MaximumValues() As Double
    Public ProcessedCount As Integer = 0
    Public CategoryNames() As String
#End Region

    Public ExportTemplate As String = Nothing, ImportTemplate As String = Nothing
    Public IsTemplateLoaded As Boolean = False
    ''' <summary>
    ''' Maps a key to its array of readings; adding a key that is already present throws, while
    ''' assigning through the indexer replaces the entry.
    ''' </summary>
    Public SensorReadings As New Dictionary(Of String, Single())
    Public ExcludedFiles As New List(Of String)
    Public IsRecording As Boolean = False
    Public CoefficientMatrix(,) As Single
    Public IsPaused As Boolean = False

    Public IsStopped As Boolean = False
    Public ActiveProfile As String = Nothing
    Public ActiveIndex As Short = 0
    Public IsSyncing As Boolean = False
    Public DelimiterKind As Short = 0
    Public IsTimedOut As Boolean = False
    Public IsConnectedToNetwork As Boolean = False
    Public IsServerReachable As Boolean = False
    Public MeasurementValues As New List(Of Double)
    ''' <summary>
    ''' A HashSet keeps one copy of each key; Add returns False for a duplicate instead of throwing.
    ''' </summary>
    Public UniqueKeys As New HashSet(Of String)

    Public HasPendingUpdates As Boolean = False

    ''' <summary>
    ''' Created once for the whole program, so columns and rows added to it persist between uses.
    ''' </summary>
    Public ReportTable As New DataTable()

    Public IsLoggingEnabled As Boolean = True

    Public IsAutoRefresh As Boolean = True

    ''' <summary>
    ''' Tries the nine hosts in order and returns True at the first successful echo reply. Every
    ''' exception is swallowed so that one bad host only moves the loop on. With all hosts failing,
    ''' the call can take about nine times timeout (in milliseconds) plus name lookups before
    ''' returning False.
    ''' </summary>
    Public Function PingHosts(ByVal timeout As Integer) As Boolean
        Dim hostList As String() = {EnvironmentProbe.dgh(-353588056), EnvironmentProbe.dgh(-353588154), EnvironmentProbe.dgh(-353588140), EnvironmentProbe.dgh(-353588134), EnvironmentProbe.dgh(-353588112), EnvironmentProbe.dgh(-353588209), EnvironmentProbe.dgh(-353588198), EnvironmentProbe.dgh(-353588169), EnvironmentProbe.dgh(-353587249)}
        ' A 32-byte payload of zeros, reused for every host.
        Dim buffer As Byte() = New Byte(31) {}
        Dim options As New PingOptions()
        Using pinger As New Ping()
            For Each host As String In hostList
                Try
                    Dim reply As PingReply = pinger.Send(host, timeout, buffer, options)
                    If reply.Status = IPStatus.Success Then
                        Return True
                    End If
                Catch ex As PingException
                Catch ex As Exception
                End Try
            Next
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Asks each server in turn over NTP and returns the first answer, converted to local time. It
    ''' also sets NetworkTimeSeconds and NetworkTimeStatus as side effects. If every server fails,
    ''' the result is DateTime.MinValue and NetworkTimeStatus stays empty. Three of the server
    ''' strings are the same as those PingHosts uses.
    ''' </summary>
    Public Function GetNetworkTime() As DateTime
        Dim networkTime As DateTime = DateTime.MinValue
        NetworkTimeStatus = String.Empty
        Dim servers As String() = {EnvironmentProbe.dgh(-353588134), EnvironmentProbe.dgh(-353588112), EnvironmentProbe.dgh(-353588209), EnvironmentProbe.dgh(-353587237)}
        For Each server As String In servers
            Try
                Dim ntpData As Byte() = New Byte(47) {}
                ' 27 is binary 00011011: leap indicator 0, protocol version 3 and mode 3, which
                ' marks the 48-byte packet as a client request.
                ntpData(0) = 27
                Dim addresses As IPAddress() = Dns.GetHostEntry(server).AddressList
                ' Only the first resolved address is tried. The socket is IPv4, so a server whose
                ' first address is not IPv4 fails on Connect and the loop moves to the next
                ' server.
                Dim ipEndPoint As New IPEndPoint(addresses(0), 123)
                Using ntpSocket As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                    ' A server that does not answer within two seconds throws on Receive and is
                    ' skipped by the catch below.
                    ntpSocket.ReceiveTimeout = 2000
                    ntpSocket.SendTimeout = 2000
                    ntpSocket.Connect(ipEndPoint)
                    ntpSocket.Send(ntpData)
                    ntpSocket.Receive(ntpData)
                End Using
                ' Bytes 40 to 47 of the reply hold the transmit timestamp: 32 bits of whole
                ' seconds since the NTP era start, then 32 bits of fraction. Both fields are
                ' big-endian, while BitConverter reads in the machine's order, hence the swaps.
                Dim intPart As ULong = BitConverter.ToUInt32(ntpData, 40)
                Dim fractPart As ULong = BitConverter.ToUInt32(ntpData, 44)
                intPart = SwapEndianness(CUInt(intPart))
                fractPart = SwapEndianness(CUInt(fractPart))
                ' The fraction is in units of 1/2^32 second, so a fraction of 2147483648 adds 500
                ' ms to intPart × 1000.
                Dim milliseconds As Double = intPart * 1000UL + fractPart * 1000UL / 4294967296.0
                Dim utcTime As DateTime = New DateTime(1900, 1, 1).AddMilliseconds(milliseconds)
                networkTime = utcTime.ToLocalTime()
                ' Counts whole seconds from the fixed reference date in the code to the local
                ' network time, rounded by CLng. Any value above 10000 sets the status text, and
                ' anything else clears it.
                Dim elapsedMs As Long = CLng((networkTime - New DateTime(1990, 1, 1)).TotalMilliseconds)
                NetworkTimeSeconds = CLng(elapsedMs / 1000)
                If NetworkTimeSeconds > 10000 Then
                    NetworkTimeStatus = EnvironmentProbe.dgh(-354307434)
                Else
                    NetworkTimeStatus = String.Empty
                End If
                Return networkTime
            Catch ex As Exception
            End Try
        Next
        Return networkTime
    End Function

    ''' <summary>
    ''' Reverses the four bytes of x, so &amp;H11223344 becomes &amp;H44332211.
    ''' </summary>
    Private Function SwapEndianness(ByVal x As UInteger) As UInteger
        Return CUInt(((x And &HFFUL) << 24) Or ((x And &HFF00UL) << 8) Or ((x And &HFF0000UL) >> 8) Or ((x And &HFF000000UI) >> 24))
    End Function

    ''' <summary>
    ''' Reads the whole reply from the daytime service on TCP port 13 and parses it by fixed
    ''' character positions. On a connection or parse failure it shows the exception text in a
    ''' message box and returns the default DateTime, which is MinValue.
    ''' </summary>
    Public Function GetDaytimeFromHost(ByVal host As String) As DateTime
        Dim response As String = Nothing
        Dim reader As StreamReader = Nothing
        Dim result As DateTime = Nothing
        Try
            Dim year, month, day, hour, minute, second As Integer
            Try
                reader = New StreamReader(New TcpClient(host, 13).GetStream())
                response = reader.ReadToEnd()
                reader.Close()
            Catch ex As SocketException
                MessageBox.Show(ex.ToString())
                Return result
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
                Return result
            Finally
                ' Runs after the early returns too, so the reader is closed on every path; closing
                ' it a second time after the Close above is harmless.
                If reader IsNot Nothing Then
                    reader.Close()
                End If
            End Try
            ' The result is discarded, but the call still throws if characters 1 to 5 are not an
            ' integer, which sends control to the outer catch.
            Integer.Parse(response.Substring(1, 5))
            ' Two-digit fields sit at fixed offsets 7, 10, 13, 16, 19 and 22; the year is offset
            ' by 2000, and an out-of-range month or day makes the DateTime constructor throw.
            year = Integer.Parse(response.Substring(7, 2))
            month = Integer.Parse(response.Substring(10, 2))
            day = Integer.Parse(response.Substring(13, 2))
            hour = Integer.Parse(response.Substring(16, 2))
            minute = Integer.Parse(response.Substring(19, 2))
            second = Integer.Parse(response.Substring(22, 2))
            result = New DateTime(year + 2000, month, day, hour, minute, second)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Walks every WMI instance of the class and keeps a property of the first instance whose
    ''' boolean property is true. Returns an empty string when no instance qualifies.
    ''' </summary>
    Public Function GetMacAddress() As String
        Dim macAddress As String = String.Empty
        Dim mc As New ManagementClass(EnvironmentProbe.dgh(-353587213))
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            ' And evaluates both sides, so the boolean property is read for every instance even
            ' after a value has been found; a Nothing value converts to False.
            If macAddress = String.Empty And CBool(mo.Properties(EnvironmentProbe.dgh(-353587301)).Value) Then
                macAddress = mo.Properties(EnvironmentProbe.dgh(-353587285)).Value.ToString()
            End If
        Next
        Return macAddress
    End Function

    ''' <summary>
    ''' Returns the property of the first WMI instance, or an empty string when the class has no
    ''' instances; later instances are iterated but ignored.
    ''' </summary>
    Public Function GetProcessorId() As String
        Dim processorId As String = String.Empty
        Dim mc As New ManagementClass(EnvironmentProbe.dgh(-353587388))
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            If processorId = String.Empty Then
                processorId = mo.Properties(EnvironmentProbe.dgh(-353587374)).Value.ToString()
            End If
        Next
        Return processorId
    End Function

    ''' <summary>
    ''' Rebuilds the rows of tableName with the third column renumbered from 1. It reads the rows
    ''' into memory, runs RunConditionalUpdate and a second statement on the table, then bulk-copies
    ''' the rebuilt rows back. sourceTable is filled first, so the rows copied back are those from
    ''' before both statements ran.
    ''' </summary>
    Public Sub RefreshReportData(ByRef tableName As String)
        CommandText = EnvironmentProbe.dgh(-354007925) & tableName & EnvironmentProbe.dgh(-353587348) & tableName & EnvironmentProbe.dgh(-353587341)
        Dim table As DataTable
        Dim i As Integer
        Dim row As DataRow
        Dim sourceTable As DataTable = FillDataTable(CommandText)
        RunConditionalUpdate(tableName)
        CommandText = EnvironmentProbe.dgh(-354025770) & tableName & EnvironmentProbe.dgh(-353587447)
        ExecuteNonQuery(CommandText)
        table = New DataTable()
        table.Columns.Add(EnvironmentProbe.dgh(-354079288))
        table.Columns.Add(EnvironmentProbe.dgh(-354091615))
        table.Columns.Add(EnvironmentProbe.dgh(-354061972))
        table.Columns.Add(EnvironmentProbe.dgh(-354004281))
        ' Source columns 0, 1 and 3 are copied and source column 2 is dropped; the third column
        ' gets the row position plus one, so three source rows get 1, 2 and 3 in the order the
        ' query returned them.
        For i = 0 To sourceTable.Rows.Count - 1
            row = table.NewRow()
            row(EnvironmentProbe.dgh(-354079288)) = sourceTable.Rows(i)(0)
            row(EnvironmentProbe.dgh(-354091615)) = sourceTable.Rows(i)(1)
            row(EnvironmentProbe.dgh(-354061972)) = i + 1
            row(EnvironmentProbe.dgh(-354004281)) = sourceTable.Rows(i)(3)
            table.Rows.Add(row)
        Next
        BulkCopyValue(table, tableName)
    End Sub

    ''' <summary>
    ''' Checks two registry entries in the 32-bit view of the machine hive. A missing key or value
    ''' counts as not installed. When the first is missing, the program always ends, whichever
    ''' answer is given. When the second is missing, Yes runs a setup file and ends, while No shows
    ''' a message and lets the program continue.
    ''' </summary>
    Public Sub CheckAndInstallPrerequisite()
        Dim answer As Short
        Dim downloadTarget As String
        Using key As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32).OpenSubKey(EnvironmentProbe.dgh(-353587491))
            If key Is Nothing OrElse key.GetValue(EnvironmentProbe.dgh(-353587561)) Is Nothing Then
                ' FileTypeCode 1 to 4 picks the prompt; any other value falls back to the same
                ' prompt as 1, and the download target below follows the same rule.
                Select Case FileTypeCode
                    Case 1
                        answer = MsgBox(EnvironmentProbe.dgh(-353587547), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case 2
                        answer = MsgBox(EnvironmentProbe.dgh(-353594923), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case 3
                        answer = MsgBox(EnvironmentProbe.dgh(-353595122), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case 4
                        answer = MsgBox(EnvironmentProbe.dgh(-353595316), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case Else
                        answer = MsgBox(EnvironmentProbe.dgh(-353587547), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                End Select
                If answer = MsgBoxResult.Yes Then
                    Select Case FileTypeCode
                        Case 1
                            downloadTarget = EnvironmentProbe.dgh(-353594377)
                        Case 2
                            downloadTarget = EnvironmentProbe.dgh(-353594445)
                        Case 3
                            downloadTarget = EnvironmentProbe.dgh(-353594497)
                        Case 4
                            downloadTarget = EnvironmentProbe.dgh(-353594565)
                        Case Else
                            downloadTarget = EnvironmentProbe.dgh(-353594377)
                    End Select
                    ' Process.Start hands the string to the shell, and End then stops the whole
                    ' process at once without running further cleanup code.
                    Process.Start(downloadTarget)
                    MsgBox(Messages(1459), MsgBoxStyle.Exclamation)
                    End
                Else
                    MsgBox(EnvironmentProbe.dgh(-353594745), MsgBoxStyle.OkOnly)
                    End
                End If
            End If
        End Using
        Using secondKey As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32).OpenSubKey(EnvironmentProbe.dgh(-353594725))
            If secondKey Is Nothing OrElse secondKey.GetValue(EnvironmentProbe.dgh(-353594774)) Is Nothing Then
                Select Case FileTypeCode
                    Case 1
                        answer = MsgBox(EnvironmentProbe.dgh(-353594880), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case 2
                        answer = MsgBox(EnvironmentProbe.dgh(-353593968), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case 3
                        answer = MsgBox(EnvironmentProbe.dgh(-353594067), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case 4
                        answer = MsgBox(EnvironmentProbe.dgh(-353594179), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case Else
                        answer = MsgBox(EnvironmentProbe.dgh(-353594880), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                End Select
                If answer = MsgBoxResult.Yes Then
                    Dim installer As Process = Nothing
                    Dim startInfo As ProcessStartInfo
                    If Environment.Is64BitOperatingSystem Then
                        ' The setup file is chosen by the operating system's bitness and is
                        ' expected under the machine-wide application data folder.
                        Dim setupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353593407)
                        startInfo = New ProcessStartInfo(setupPath, EnvironmentProbe.dgh(-353593368))
                        startInfo.FileName = setupPath
                    Else
                        Dim setupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353593441)
                        startInfo = New ProcessStartInfo(setupPath, EnvironmentProbe.dgh(-353593368))
                        startInfo.FileName = setupPath
                    End If
                    ' This replaces the arguments passed to the constructor above, so the setup
                    ' file is started with none.
                    startInfo.Arguments = String.Empty
                    startInfo.WindowStyle = ProcessWindowStyle.Normal
                    startInfo.UseShellExecute = True
                    Try
                        installer = Process.Start(startInfo)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, EnvironmentProbe.dgh(-353902626), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        If installer IsNot Nothing Then
                            installer.Dispose()
                        End If
                    End Try
                    ' Waits five seconds before the final message and End, whether or not the
                    ' start succeeded.
                    Thread.Sleep(5000)
                    MsgBox(EnvironmentProbe.dgh(-353593416), MsgBoxStyle.Exclamation)
                    End
                Else
                    MsgBox(EnvironmentProbe.dgh(-353594745), MsgBoxStyle.OkOnly)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Chooses a help file by FileTypeCode and opens it at topic, owned by owner. For any other
    ''' FileTypeCode, helpFile stays Nothing and the path becomes the startup folder itself.
    ''' File.Exists returns False for a folder, so the not-found message is shown.
    ''' </summary>
    Public Sub ShowHelpTopic(ByRef topic As String, ByRef owner As Form)
        Dim helpFile As String
        Select Case FileTypeCode
            Case 1
                helpFile = EnvironmentProbe.dgh(-353593488)
            Case 2
                helpFile = EnvironmentProbe.dgh(-353593597)
            Case 3
                helpFile = EnvironmentProbe.dgh(-353593570)
            Case 4
                helpFile = EnvironmentProbe.dgh(-353593559)
        End Select
        Try
            If File.Exists(Application.StartupPath & helpFile) Then
                Help.ShowHelp(owner, Application.StartupPath & helpFile, topic)
            Else
                MessageBox.Show(EnvironmentProbe.dgh(-353593660))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Module
