Imports LabTech.Interfaces
Imports System.Net
Imports System.Text
Imports System.IO
''' <summary>
''' User control placed in the Habitat config tab; it reruns the license check whenever it is shown
''' or hidden.
''' </summary>
Public Class UserControlTab
    Private ID As Integer
    Private mComputerID As Integer

    ''' <summary>
    ''' Host interface used for every database read; it is set once by the constructor and must be
    ''' non-null before CheckLicense runs, or the check fails inside its Try.
    ''' </summary>
    Private mobjComputer As IControlCenter

    ''' <summary>
    ''' Built by CheckLicense and reused by the logo click handler, so the registration link carries
    ''' whatever the most recent check encoded.
    ''' </summary>
    Private UserDataEncoded As String = ""
    ''' <summary>
    ''' Acts as a 0/1 flag: only a reply containing "LicenseValid" sets it to 1.
    ''' </summary>
    Private IsLicensed As Integer = 0

    Private PSCMD As String = Nothing
    Private PSModules As Boolean = False
    Private PSLocation As String = Nothing

    Public Sub New(ID As Integer, objClient As IControlCenter)
        InitializeComponent()

        mobjComputer = objClient
        mComputerID = ID
    End Sub
    ''' <summary>
    ''' VisibleChanged fires on both show and hide, so the database queries and network request run
    ''' on every toggle.
    ''' </summary>
    Private Sub AgentStatus_uc_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        CheckLicense()
        lbl_Version.Text = curVersion
    End Sub
    Private Sub CheckLicense()
        ' Reset before anything else so that a failure anywhere below leaves 0 and does not keep
        ' an earlier result.
        IsLicensed = 0
        Try
            'Check Hotel License
            Dim dsInstallation As DataSet = mobjComputer.GetDataSet("SELECT *  FROM `Clients` WHERE ClientID = 1")
            Dim dsConfig As DataSet = mobjComputer.GetDataSet("SELECT *  FROM `Config`")
            Dim HotelName As String = ""
            Dim numComputers As String = mobjComputer.GetSQL("SELECT Count(*)  FROM `Computers`")
            Dim numLocations As String = mobjComputer.GetSQL("SELECT Count(*)  FROM `Locations`")
            Dim numClients As String = mobjComputer.GetSQL("SELECT Count(*)  FROM `Clients`")
            Dim HotelAddress As String = "None"
            Dim HotelCity As String = "None"
            Dim HotelState As String = "None"
            Dim HotelZip As String = "00000"
            Dim HotelPhone As String = "0000000000"
            Dim HotelURL As String = "None"
            ' Only the first row is read; if the query returns no rows, Rows(0) throws and the
            ' catch ends the whole check. Appending "" turns DBNull into an empty string.
            If dsInstallation.Tables(0).Rows(0).Item("ClientID") = 1 Then
                HotelName = dsInstallation.Tables(0).Rows(0).Item("Company") & ""
                HotelAddress = dsInstallation.Tables(0).Rows(0).Item("Address1") & ""
                HotelCity = dsInstallation.Tables(0).Rows(0).Item("City") & ""
                HotelState = dsInstallation.Tables(0).Rows(0).Item("State") & ""
                HotelZip = dsInstallation.Tables(0).Rows(0).Item("Zip") & ""
                HotelPhone = dsInstallation.Tables(0).Rows(0).Item("Phone") & ""
            Else

            End If

            ' RedirHostName is copied only when the License column holds a value; otherwise
            ' HotelURL keeps "None".
            If dsConfig.Tables(0).Rows(0).Item("License") <> Nothing Then
                HotelURL = dsConfig.Tables(0).Rows(0).Item("RedirHostName")
            End If

            ' The values are joined with "||" in a fixed order, so a field that itself contains
            ' "||" shifts every later position.
            Dim ltLicense As String = "7AAAB14E-51F9-4C79-9735-DE03AFBAEE2C||" + HotelName + "||" + HotelAddress + "||" + HotelCity + "||" + HotelState + "||" + HotelZip + "||" + HotelPhone + "||" + LTLicense + "||" + HotelURL + "||" + numClients + "||" + numLocations + "||" + numComputers + "||" + curVersion

            UserDataEncoded = ToBase64(ltLicense)

            ' The request runs synchronously, so the control waits here until the server answers
            ' or the request fails.
            Dim request As WebRequest = WebRequest.Create("http://lp.license-server.example/lp.php?LICENSECHECK=" + UserDataEncoded)
            ' Get the response.
            Dim response As WebResponse = request.GetResponse()

            ' Get the stream containing content returned by the server.
            Dim dataStream As Stream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy access.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd()


            ' Clean up the streams.
            reader.Close()
            response.Close()

            ' The reply must itself be Base64; otherwise FromBase64String throws FormatException
            ' and IsLicensed stays 0.
            Dim LicenseReply As String = FromBase64(responseFromServer)
            ' These are independent substring tests, not exclusive cases: a reply containing both
            ' "Expired" and "LicenseValid" shows the warning and still sets IsLicensed to 1.
            If LicenseReply.Contains("Expired") Then
                MessageBox.Show("Your license is currenly expired. Only limted functionality is available", LTLicense + " License Error", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

            End If

            If LicenseReply.Contains("Demo") Then
                Dim header() As String = Split(LicenseReply, "||", 2)

            End If

            If LicenseReply.Contains("Congratulations") Then
                MessageBox.Show(LicenseReply, LTLicense + " License Error", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            End If


            If LicenseReply.Contains("LicenseValid") Then
                IsLicensed = 1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Characters outside ASCII become '?' before encoding. For example, "AB" gives bytes 65 and
    ''' 66, which encode to "QUI=".
    ''' </summary>
    Public Function ToBase64(ByVal stringToEncode As String) As String
        Dim toEncodeAsBytes() As Byte = _
        System.Text.Encoding.ASCII.GetBytes(stringToEncode)
        Dim returnValue As String = _
        System.Convert.ToBase64String(toEncodeAsBytes)
        Return returnValue
    End Function

    ''' <summary>
    ''' Reverses ToBase64; any decoded byte above 127 comes back as '?'.
    ''' </summary>
    Public Function FromBase64(ByVal stringToDecode As String) As String
        Dim toDecodeAsBytes() As Byte = _
        System.Convert.FromBase64String(stringToDecode)
        Dim returnValue As String = _
        System.Text.Encoding.ASCII.GetString(toDecodeAsBytes)
        Return returnValue
    End Function


    ''' <summary>
    ''' Opens the registration page in the default browser, passing the same encoded data that the
    ''' last check sent.
    ''' </summary>
    Private Sub SquidLogoBox_Click(sender As Object, e As EventArgs) Handles SquidLogoBox.Click
        Dim UL As String = "http://lp.license-server.example/register.php?CMD=REGISTER&DATA=" + UserDataEncoded
        Process.Start(UL)
    End Sub

End Class
