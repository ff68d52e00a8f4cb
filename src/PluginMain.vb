' Supplies the identity, description and lifecycle answers that the host asks for through iPlugin.
' About builds its text from Version and Author. The compatibility, licensing, install and remove
' hooks all return True without using the host object. Filename and hMD5 only store what the host
' assigns.
Imports LabTech.Interfaces

Public Class PluginMain
    Implements iPlugin

#Region "Properties"
    Private mMD5 As String
    Private mFilename As String
#End Region

#Region "Methods"
    Public ReadOnly Property Name As String Implements iPlugin.Name
        Get
            Return PluginName
        End Get
    End Property

    Public ReadOnly Property About As String Implements iPlugin.About
        Get
            Return (("LabTech Habitat Plugin" & vbCrLf & "       v") _
                        + (Me.Version.ToString & ("" & vbCrLf & "Copyright 2013 " _
                            + (Me.Author & ""))))
        End Get
    End Property

    Public ReadOnly Property Author As String Implements iPlugin.Author
        Get
            Return "Jordan Blake"
        End Get
    End Property

    Public ReadOnly Property Version As Integer Implements iPlugin.Version
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' Objhost is never inspected, so every host is reported compatible.
    ''' </summary>
    Public Function IsCompatible(ByVal Objhost As IControlCenter) As Boolean Implements iPlugin.IsCompatible
        Return True
    End Function

    Public Function IsLicensed() As Boolean Implements iPlugin.IsLicensed
        Return True
    End Function

    ''' <summary>
    ''' Both IsLicensed overloads ignore their input and always report licensed.
    ''' </summary>
    Public Function IsLicensed(ByVal Objhost As IControlCenter) As Boolean Implements iPlugin.IsLicensed
        Return True
    End Function

    Public Function Remove(ByVal Objhost As IControlCenter) As Boolean Implements iPlugin.Remove
        Return True
    End Function

    Public Function Install(ByVal Objhost As IControlCenter) As Boolean Implements iPlugin.Install
        Return True
    End Function

    ''' <summary>
    ''' Not validated; it returns Nothing until the host sets it.
    ''' </summary>
    Public Property Filename() As String Implements iPlugin.Filename
        Get
            Return mFilename
        End Get
        Set(ByVal value As String)
            mFilename = value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given; nothing here computes or checks the hash.
    ''' </summary>
    Public Property hMD5() As String Implements iPlugin.hMD5
        Get
            Return mMD5
        End Get
        Set(ByVal value As String)
            mMD5 = value
        End Set
    End Property

#End Region
End Class
