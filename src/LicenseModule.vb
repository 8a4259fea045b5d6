' Registration and trial checks; Sense_5_SetVerifyNumByEnv is a stand-in for the Sense5 USB dongle that finds no dongle.
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' 注册与试用检查：试用日期、注册码（iniFile\ArcText.lic 第一行 = CreatLicenseNum(处理器编号)）和 Sense5 加密锁。
''' </summary>
Public Module LicenseModule
    ''' <summary>True once the copy is registered by a licence code or a dongle.</summary>
    Public SerialNumberBeenPassed As Boolean = False
    ''' <summary>True when the registration came from the Sense5 dongle.</summary>
    Public Sense5_SerialNumberBeenPassed As Boolean = False
    ''' <summary>How the pass happened: 0 none, 1 licence code, 2 Sense5 dongle.</summary>
    Public SerialPassedType As Integer = 0
    Public ShowLicenseCharNumWarningTimes As Integer = 0
    Public Win32_Processor_SerialNum As String = ""
    Public Win32_Processor_SerialNum_BeenGot As Boolean = False
    Public TheGetComputerCPUString As String = ""

    ''' <summary>True while today is not later than the trial's last day.</summary>
    Public Function LicenceDateControl() As Boolean
        Return LicenceDateControl(Date.Today)
    End Function

    ''' <summary>
    ''' The trial passes on TheDay only when it is not later than every date the code holds for it
    ''' (TheUseYear/TheUseMonth/TheUseDate, TheUseLastDate, TheLastExitDate, as yyyyMMdd). A value
    ''' that does not read as a date sets no limit; when none reads, the trial does not pass.
    ''' </summary>
    Public Function LicenceDateControl(ByVal TheDay As Date) As Boolean
        Dim HasLimit As Boolean = False
        Dim ThisDate As Date
        For Each ThisStr As String In New String() {TheUseYear & TheUseMonth & TheUseDate, TheUseLastDate, TheLastExitDate}
            If Date.TryParseExact(ThisStr, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, ThisDate) Then
                If TheDay.Date > ThisDate Then Return False
                HasLimit = True
            End If
        Next
        Return HasLimit
    End Function

    ''' <summary>
    ''' Reads the processor id once, then checks the licence file through FormMain.LicenseIsOk.
    ''' </summary>
    Public Sub Get_CPU_Num()
        If Not Win32_Processor_SerialNum_BeenGot Then
            Try
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                    Win32_Processor_SerialNum = GetWin32ProcessorId()
                Else
                    Win32_Processor_SerialNum = GetProcCpuInfoId()
                End If
            Catch ex As Exception
                Win32_Processor_SerialNum = ""
            End Try
            TheGetComputerCPUString = Win32_Processor_SerialNum
            Win32_Processor_SerialNum_BeenGot = (Win32_Processor_SerialNum <> "")
        End If
        If TheMainForm IsNot Nothing AndAlso Not SerialNumberBeenPassed Then
            If TheMainForm.LicenseIsOk() Then
                SerialNumberBeenPassed = True
                Sense5_SerialNumberBeenPassed = False
                SerialPassedType = 1
            End If
        End If
    End Sub

    ''' <summary>ProcessorId of the first Win32_Processor (WMI).</summary>
    Private Function GetWin32ProcessorId() As String
        Using Searcher As New System.Management.ManagementObjectSearcher("SELECT ProcessorId FROM Win32_Processor")
            For Each Obj As System.Management.ManagementObject In Searcher.Get()
                If Obj("ProcessorId") IsNot Nothing AndAlso Obj("ProcessorId").ToString.Trim <> "" Then
                    Return Obj("ProcessorId").ToString.Trim
                End If
            Next
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' The first processor of /proc/cpuinfo: its Serial line where there is one, else vendor,
    ''' family, model and stepping joined by "-".
    ''' </summary>
    Private Function GetProcCpuInfoId() As String
        If Not File.Exists("/proc/cpuinfo") Then Return ""
        Dim Values As New Dictionary(Of String, String)
        For Each ThisLine As String In File.ReadAllLines("/proc/cpuinfo")
            Dim Pos As Integer = ThisLine.IndexOf(":"c)
            If Pos <= 0 Then Continue For
            Dim Key As String = ThisLine.Substring(0, Pos).Trim.ToLowerInvariant
            If Not Values.ContainsKey(Key) Then Values(Key) = ThisLine.Substring(Pos + 1).Trim
        Next
        If Values.ContainsKey("serial") AndAlso Values("serial") <> "" Then Return Values("serial")
        Dim Parts As New List(Of String)
        For Each Key As String In New String() {"vendor_id", "cpu family", "model", "stepping"}
            If Values.ContainsKey(Key) Then Parts.Add(Values(Key))
        Next
        Return String.Join("-", Parts)
    End Function

    ''' <summary>The licence code that belongs to a processor id.</summary>
    Public Function CreatLicenseNum(ByVal ThisCpuNum As String) As String
        Dim Hash() As Byte
        Using Sha As SHA256 = SHA256.Create()
            Hash = Sha.ComputeHash(Encoding.UTF8.GetBytes("ArcText/" & ThisCpuNum.Trim.ToUpperInvariant))
        End Using
        Dim Result As New StringBuilder
        For i As Integer = 0 To 9
            If i > 0 AndAlso i Mod 2 = 0 Then Result.Append("-")
            Result.Append(Hash(i).ToString("X2"))
        Next
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Sense5 USB dongle check. The dongle is a device: this stand-in finds none, so it passes
    ''' nothing and withdraws an earlier dongle pass.
    ''' </summary>
    Public Sub Sense_5_SetVerifyNumByEnv()
        Sense5_SerialNumberBeenPassed = False
        If SerialPassedType = 2 Then
            SerialPassedType = 0
            SerialNumberBeenPassed = False
        End If
    End Sub

    ''' <summary>Number of open windows of this process whose caption is ThisFormName (0: none).</summary>
    Public Function FindExistFormByName(ByVal ThisFormName As String) As Integer
        Dim Count As Integer = 0
        For Each ThisForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If ThisForm IsNot Nothing AndAlso Not ThisForm.IsDisposed AndAlso String.Equals(ThisForm.Text, ThisFormName, StringComparison.Ordinal) Then Count += 1
        Next
        Return Count
    End Function
End Module
