' Part of the host stand-in program (Control Center): loads a plugin DLL the way the host does.

Public Module PluginLoader
    ' Creates every public class of the DLL that implements a host interface, initializes them (IPermissions
    ' first: its Initialize creates the plugin's tables), then asks each iPlugin for its facts and installs it.
    Public Function LoadPlugins(dllPath As String, host As IControlCenter) As List(Of Object)
        Dim found As New List(Of Object)
        Dim types() As Type
        ' The plugin's own dependencies (also those named only in its resources) come from its folder.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, Function(s, e)
                                                               Dim f = IO.Path.Combine(IO.Path.GetDirectoryName(dllPath), New AssemblyName(e.Name).Name & ".dll")
                                                               Return If(IO.File.Exists(f), Assembly.LoadFrom(f), Nothing)
                                                           End Function
        Try
            host.LogMessage("Host: loading plugin " & dllPath)
            types = Assembly.LoadFrom(dllPath).GetTypes()
        Catch ex As ReflectionTypeLoadException
            For Each le In ex.LoaderExceptions
                host.LogMessage("Host: type load failed: " & le.Message)
            Next
            types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
        Catch ex As Exception
            host.LogMessage("Host: cannot load plugin: " & ex.ToString())
            Return found
        End Try
        For Each t In types
            If t.IsPublic AndAlso t.IsClass AndAlso Not t.IsAbstract AndAlso t.GetInterfaces().Any(Function(i) i.Namespace = "LabTech.Interfaces") Then
                Try
                    found.Add(Activator.CreateInstance(t))
                    host.LogMessage("Host: created " & t.FullName)
                Catch ex As Exception
                    host.LogMessage("Host: creating " & t.FullName & " failed: " & ex.ToString())
                End Try
            End If
        Next
        For Each p In found.OrderBy(Function(o) If(TypeOf o Is IPermissions, 0, 1)).ToList()
            If TypeOf p Is IPluginBase Then
                Try
                    CType(p, IPluginBase).Initialize(host)
                    host.LogMessage("Host: initialized " & p.GetType().FullName)
                Catch ex As Exception
                    host.LogMessage("Host: Initialize of " & p.GetType().FullName & " failed: " & ex.ToString())
                End Try
            End If
        Next
        For Each p In found.OfType(Of iPlugin)()
            Try
                host.LogMessage(String.Format("Host: plugin {0} version {1}: {2}", p.Name, p.Version, p.About))
                host.LogMessage("Host: IsCompatible " & p.IsCompatible(host) & ", Install " & p.Install(host))
            Catch ex As Exception
                host.LogMessage("Host: iPlugin " & p.GetType().FullName & " failed: " & ex.ToString())
            End Try
        Next
        Return found
    End Function
End Module
