Partial Public Class clsPermissions
    Implements LabTech.Interfaces.IPermissions

    ''' <summary>
    ''' Host console reference, typed to the interface rather than a concrete console class.
    ''' </summary>
    Private objHost As LabTech.Interfaces.IControlCenter

#Region "Properties"

#End Region

End Class
