Imports LabTech.Interfaces
Imports Microsoft.Win32

Partial Public Class HabitatOperators___ADPasswordExpire
Implements ISync

    ''' <summary>
    ''' Host handle set by Initialize and cleared by Decommision; every query, insert and log line
    ''' in this class goes through it.
    ''' </summary>
    Private myICC As IControlCenter
    ''' <summary>
    ''' Name appends "_ISync" to this, giving "Habitat Operator AD Password Expire_ISync".
    ''' </summary>
    Private g_Name As String = "Habitat Operator AD Password Expire"

    Private mComputerID As Integer
    Private OnOff As Integer = 0
    Private SquidLicense

    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private IsLicensed As Integer = 0

    ''' <summary>
    ''' runCycle reads this before each pass and skips the scan while it is True.
    ''' </summary>
    Private WeAreExpired As Boolean = False

    ''' <summary>
    ''' Worker thread that runs runCycle; Syncronize builds a new Thread object for every start
    ''' because a .NET thread can't be started twice.
    ''' </summary>
    Private trd_ADPE As System.Threading.Thread

    Private W_PoSh As Boolean = False
    Private W_DotNet As Boolean = False
    Private S_PoSh As Boolean = False
    Private S_DotNet As Boolean = False
    ''' <summary>
    ''' The thread is created here but not started, so Decommision and Syncronize can read IsAlive
    ''' before the first pass.
    ''' </summary>
    Public Sub Initialize(Host As IControlCenter) Implements ISync.Initialize
        myICC = Host
        SquidLicense = New SquidLicense(Host)
        trd_ADPE = New System.Threading.Thread(AddressOf runCycle)
    End Sub
    ''' <summary>
    ''' Stops a pass that is still running before the host reference is dropped.
    ''' </summary>
    Public Sub Decommision() Implements ISync.Decommision
        If trd_ADPE.IsAlive Then trd_ADPE.Abort()
        myICC = Nothing
    End Sub
    Public ReadOnly Property Name As String Implements ISync.Name
        Get
            Return Me.g_Name + "_ISync"
        End Get
    End Property
    ''' <summary>
    ''' Called by the host on each sync; it starts a fresh background pass, and if the previous pass
    ''' is still alive it aborts that thread first and logs both steps.
    ''' </summary>
    Public Sub Syncronize() Implements ISync.Syncronize
        Try
            If Not trd_ADPE.IsAlive Then
                trd_ADPE = New System.Threading.Thread(AddressOf runCycle)
                ' A background thread doesn't keep the host process alive when it shuts down.
                trd_ADPE.IsBackground = True
                trd_ADPE.Start()
            Else
                myICC.LogMessage($"Habitat AD Password Expire thread still running - aborting thread")
                trd_ADPE.Abort()
                trd_ADPE = New System.Threading.Thread(AddressOf runCycle)
                myICC.LogMessage($"Habitat AD Password Expire thread restarting")
                trd_ADPE.IsBackground = True
                trd_ADPE.Start()
            End If
        Catch ex As Exception
            myICC.LogMessage($"Habitat AD Password Expire thread crashed - {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Thread entry point; it catches every exception, because an unhandled exception on a worker
    ''' thread ends the whole process.
    ''' </summary>
    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                RunADPasswordExpireScans()
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat AD Password Expire failed. " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Queues the notifier script on each configured agent and stamps LastRun; it doesn't wait for
    ''' the scripts, it only inserts scheduledscripts rows for the platform to run.
    ''' </summary>
    Private Sub RunADPasswordExpireScans()
        Dim LDAP_Devices As DataSet
        ' Agents with an empty or NULL LDAPRoot are left out; with no rows the loop never runs.
        LDAP_Devices = myICC.GetDataSet("SELECT ComputerId FROM plugin_lantero_habitat_expiry_configure Where LDAPRoot != '' and LDAPRoot IS NOT NULL;")
        For iLD As Integer = 0 To LDAP_Devices.Tables(0).Rows.Count - 1
            'Adding LDAP Scan Script to run on target agents.
            Dim ScriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat AD Password Expired Notifier' LIMIT 1"))
            ' The script ID above is looked up on every iteration; if the lookup isn't an integer,
            ' Integer.Parse throws and runCycle logs it, ending the pass.
            Dim LDAPAgentID As Integer = Integer.Parse(LDAP_Devices.Tables(0).Rows(iLD)("ComputerID"))
            Dim ScriptPriority As Boolean = False
            ' One immediate run: NextRun is Now(), Interval 0 and Repeat false; ScriptPriority is
            ' fixed at False, so Priority is always 8.
            Dim SQL As String = $"Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({LDAPAgentID},{ScriptID},Now(),0,false,{If(ScriptPriority = True, "10", "8")},'MYCMD=LDAPSCAN|',{"1"},{"CURDATE()"})"
            myICC.SetSQL(SQL)
            myICC.LogMessage("AD Password Expired Scanning -> ComputerID " & LDAPAgentID)
            ' LastRun is stamped when the script is queued, not when the scan finishes.
            Dim SQL2 As String = "UPDATE plugin_lantero_habitat_expiry_configure SET LastRun = NOW() Where ComputerID = " & LDAPAgentID
            myICC.SetSQL(SQL2)
        Next
    End Sub
    ''' <summary>
    ''' Base64 of the string's UTF-8 bytes, e.g. "hi" gives "aGk="; a Nothing input makes GetBytes
    ''' throw, so Nothing is returned.
    ''' </summary>
    Function EncodeUTF8(ByVal stringToEncode As String) As String
        Try
            Dim BytestoEncode() As Byte = System.Text.Encoding.UTF8.GetBytes(stringToEncode)
            EncodeUTF8 = Convert.ToBase64String(BytestoEncode)
        Catch ex As Exception
            EncodeUTF8 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverses EncodeUTF8; input that isn't valid Base64 makes FromBase64String throw, and Nothing
    ''' is returned instead.
    ''' </summary>
    Function DecodeUTF8(ByVal stringToDecode As String) As String
        Try
            Dim encodedBytes() As Byte = Convert.FromBase64String(stringToDecode)
            DecodeUTF8 = System.Text.Encoding.UTF8.GetString(encodedBytes)
        Catch ex As Exception
            DecodeUTF8 = Nothing
        End Try
    End Function

End Class
