' Part of the host stand-in program (Control Center): its settings, read from environment variables.

Public Module Settings
    Public ReadOnly DbHost As String = Env("HABITAT_DB_HOST", "127.0.0.1")
    Public ReadOnly DbPort As Integer = CInt(Env("HABITAT_DB_PORT", "3306"))
    Public ReadOnly DbUser As String = Env("HABITAT_DB_USER", "habitat")
    Public ReadOnly DbPassword As String = Env("HABITAT_DB_PASSWORD", "habitat")
    Public ReadOnly DbName As String = Env("HABITAT_DB_NAME", "labtech")
    Public ReadOnly ScPort As Integer = CInt(Env("HABITAT_SC_PORT", "8040"))
    Public ReadOnly ScAccessCode As String = Env("HABITAT_SC_ACCESSCODE", "habitat-sc")
    Public ReadOnly AgentRoot As String = Env("HABITAT_AGENT_ROOT", Path.Combine(Path.GetTempPath(), "habitat-agents"))
    ' Habitat.dll: HABITAT_PLUGIN, else beside this exe, else the plugin's Debug build in src/.
    Public ReadOnly PluginPath As String = Env("HABITAT_PLUGIN", FindPlugin())
    ' The plugin reads the host's logs from C:\Program Files\LabTech\Logs; under Mono with MONO_IOMAP=all
    ' that path is the folder "C:/Program Files/LabTech/Logs" below the working directory.
    Public ReadOnly LogFolder As String = Path.Combine(Environment.CurrentDirectory, "C:", "Program Files", "LabTech", "Logs")

    Public ReadOnly Property ConnectionString As String
        Get
            Return New MySqlConnectionStringBuilder With {.Server = DbHost, .Port = CUInt(DbPort), .UserID = DbUser,
                .Password = DbPassword, .Database = DbName, .AllowUserVariables = True, .ConvertZeroDateTime = True,
                .SslMode = MySqlSslMode.None}.ConnectionString
        End Get
    End Property

    Private Function Env(name As String, fallback As String) As String
        Dim v = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(v), fallback, v)
    End Function

    Private Function FindPlugin() As String
        Dim exeDir = AppDomain.CurrentDomain.BaseDirectory
        Dim beside = Path.Combine(exeDir, "Habitat.dll")
        If File.Exists(beside) Then Return beside
        Return Path.GetFullPath(Path.Combine(exeDir, "../../../../../src/bin/Debug/net48/Habitat.dll"))
    End Function
End Module
