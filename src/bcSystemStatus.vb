' Exposes one DataRow of device status data as typed properties: firmware version bytes,
' identification and IPv4 network strings, connection and clock times, synchronization codes and
' two command bytes. Each getter reads its named column from mdrSource, maps a null cell to a
' fixed fallback, and unboxes the cell with DirectCast, so the column must already hold exactly
' the property's type. Each setter writes straight into the row. Most setters first capture the
' previous cell and raise a matching private change event with it, while the four synchronization
' setters write without raising anything. A row arrives through the DataRow constructor, which
' hands it to the base class.
Imports NSSLib

Public Class bcSystemStatus
    Inherits cNStepEntity
    ''' <summary>
    ''' Assigns no row itself; every property below reads mdrSource, so they act on whatever row the
    ''' base class holds at the time of the call.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' The row is handed to the base SourceRow property and the parameter is never reassigned, so
    ''' ByRef has no effect on the caller's variable.
    ''' </summary>
    Sub New(ByRef xdr As DataRow)
        MyBase.SourceRow = xdr
    End Sub

    ''' <summary>
    ''' Each event carries the cell as it was before the write, which can be DBNull.Value rather
    ''' than a typed value. Being Private, these events can be handled only from code inside this
    ''' class.
    ''' </summary>
    Private Event FirmwareRelease_Changed(ByVal xOldValue As Object)
    Private Event FirmwareMajor_Changed(ByVal xOldValue As Object)
    Private Event FirmwareMinor_Changed(ByVal xOldValue As Object)
    Private Event PCBVersion_Changed(ByVal xOldValue As Object)
    Private Event SerialNumber_Changed(ByVal xOldValue As Object)
    Private Event ModelID_Changed(ByVal xOldValue As Object)
    Private Event MacAddr_Changed(ByVal xOldValue As Object)
    Private Event IP4Address_Changed(ByVal xOldValue As Object)
    Private Event IP4SubnetMask_Changed(ByVal xOldValue As Object)
    Private Event IP4DefaultGateway_Changed(ByVal xOldValue As Object)
    Private Event IP4DnsPrimary_Changed(ByVal xOldValue As Object)
    Private Event IP4DnsSecondary_Changed(ByVal xOldValue As Object)
    Private Event LastConnectionTime_Changed(ByVal xOldValue As Object)
    Private Event LastFailureTime_Changed(ByVal xOldValue As Object)
    Private Event FailureCounter_Changed(ByVal xOldValue As Object)
    Private Event SystemTime_Changed(ByVal xOldValue As Object)
    Private Event TableTagUpdateFlag_Changed(ByVal xOldValue As Object)
    Private Event TableTagUpdateMode_Changed(ByVal xOldValue As Object)
    Private Event TableTagUpdateStatus_Changed(ByVal xOldValue As Object)
    Private Event SaveSetting_Changed(ByVal xOldValue As Object)
    Private Event RebootSystem_Changed(ByVal xOldValue As Object)

    Public Property FirmwareRelease() As Byte
        Get
            ' Return Nothing from a Byte property yields 0, so a null cell and a stored 0 read the
            ' same. For example, a row with no firmware data reads as 0, 0, 0 across
            ' FirmwareRelease, FirmwareMajor and FirmwareMinor.
            If mdrSource.IsNull("FirmwareRelease") Then Return Nothing
            ' DirectCast unboxes only an exact Byte. If the column held an Int32 5, this line
            ' would throw InvalidCastException rather than convert it.
            Return DirectCast(mdrSource("FirmwareRelease"), Byte)
        End Get
        Set(ByVal value As Byte)
            ' The old value is read before the write so the event reports what was replaced;
            ' swapping these two lines would report the new value twice over.
            Dim lOldValue As Object = mdrSource("FirmwareRelease")
            mdrSource("FirmwareRelease") = value
            ' Old and new values are not compared, so assigning the current value still overwrites
            ' the cell and raises the event.
            RaiseEvent FirmwareRelease_Changed(lOldValue)
        End Set
    End Property
    Public Property FirmwareMajor() As Byte
        Get
            If mdrSource.IsNull("FirmwareMajor") Then Return Nothing
            Return DirectCast(mdrSource("FirmwareMajor"), Byte)
        End Get
        Set(ByVal value As Byte)
            Dim lOldValue As Object = mdrSource("FirmwareMajor")
            mdrSource("FirmwareMajor") = value
            RaiseEvent FirmwareMajor_Changed(lOldValue)
        End Set
    End Property
    Public Property FirmwareMinor() As Byte
        Get
            If mdrSource.IsNull("FirmwareMinor") Then Return Nothing
            Return DirectCast(mdrSource("FirmwareMinor"), Byte)
        End Get
        Set(ByVal value As Byte)
            Dim lOldValue As Object = mdrSource("FirmwareMinor")
            mdrSource("FirmwareMinor") = value
            RaiseEvent FirmwareMinor_Changed(lOldValue)
        End Set
    End Property
    Public Property PCBVersion() As String
        Get
            ' String properties map a null cell to an empty string, so the getter never returns
            ' Nothing, but callers cannot tell a missing value from one stored as empty.
            If mdrSource.IsNull("PCBVersion") Then Return ""
            Return DirectCast(mdrSource("PCBVersion"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("PCBVersion")
            mdrSource("PCBVersion") = value
            RaiseEvent PCBVersion_Changed(lOldValue)
        End Set
    End Property
    Public Property SerialNumber() As String
        Get
            If mdrSource.IsNull("SerialNumber") Then Return ""
            Return DirectCast(mdrSource("SerialNumber"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("SerialNumber")
            mdrSource("SerialNumber") = value
            RaiseEvent SerialNumber_Changed(lOldValue)
        End Set
    End Property
    Public Property ModelID() As String
        Get
            If mdrSource.IsNull("ModelID") Then Return ""
            Return DirectCast(mdrSource("ModelID"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("ModelID")
            mdrSource("ModelID") = value
            RaiseEvent ModelID_Changed(lOldValue)
        End Set
    End Property
    Public Property MacAddr() As String
        Get
            If mdrSource.IsNull("MacAddr") Then Return ""
            ' Returned as stored; no parsing or formatting of the address text happens here.
            Return DirectCast(mdrSource("MacAddr"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("MacAddr")
            mdrSource("MacAddr") = value
            RaiseEvent MacAddr_Changed(lOldValue)
        End Set
    End Property
    Public Property IP4Address() As String
        Get
            If mdrSource.IsNull("IP4Address") Then Return ""
            Return DirectCast(mdrSource("IP4Address"), String)
        End Get
        Set(ByVal value As String)
            ' The text is stored unchanged; nothing here checks that it is a well-formed IPv4
            ' address. The same holds for the mask, gateway and DNS setters that follow.
            Dim lOldValue As Object = mdrSource("IP4Address")
            mdrSource("IP4Address") = value
            RaiseEvent IP4Address_Changed(lOldValue)
        End Set
    End Property
    Public Property IP4SubnetMask() As String
        Get
            If mdrSource.IsNull("IP4SubnetMask") Then Return ""
            Return DirectCast(mdrSource("IP4SubnetMask"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("IP4SubnetMask")
            mdrSource("IP4SubnetMask") = value
            RaiseEvent IP4SubnetMask_Changed(lOldValue)
        End Set
    End Property
    Public Property IP4DefaultGateway() As String
        Get
            If mdrSource.IsNull("IP4DefaultGateway") Then Return ""
            Return DirectCast(mdrSource("IP4DefaultGateway"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("IP4DefaultGateway")
            mdrSource("IP4DefaultGateway") = value
            RaiseEvent IP4DefaultGateway_Changed(lOldValue)
        End Set
    End Property
    Public Property IP4DnsPrimary() As String
        Get
            If mdrSource.IsNull("IP4DnsPrimary") Then Return ""
            Return DirectCast(mdrSource("IP4DnsPrimary"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("IP4DnsPrimary")
            mdrSource("IP4DnsPrimary") = value
            RaiseEvent IP4DnsPrimary_Changed(lOldValue)
        End Set
    End Property
    Public Property IP4DnsSecondary() As String
        Get
            If mdrSource.IsNull("IP4DnsSecondary") Then Return ""
            Return DirectCast(mdrSource("IP4DnsSecondary"), String)
        End Get
        Set(ByVal value As String)
            Dim lOldValue As Object = mdrSource("IP4DnsSecondary")
            mdrSource("IP4DnsSecondary") = value
            RaiseEvent IP4DnsSecondary_Changed(lOldValue)
        End Set
    End Property
    Public Property LastConnectionTime() As Date
        Get
            ' A null time falls back to DefaultDate rather than Date's zero value, so callers
            ' testing for "no time recorded" should compare against DefaultDate.
            If mdrSource.IsNull("LastConnectionTime") Then Return DefaultDate
            Return DirectCast(mdrSource("LastConnectionTime"), Date)
        End Get
        Set(ByVal value As Date)
            Dim lOldValue As Object = mdrSource("LastConnectionTime")
            mdrSource("LastConnectionTime") = value
            RaiseEvent LastConnectionTime_Changed(lOldValue)
        End Set
    End Property
    Public Property SystemTime() As Date
        Get
            ' Same null rule as LastConnectionTime; the cell must hold a Date, not a string, for
            ' the DirectCast to succeed.
            If mdrSource.IsNull("SystemTime") Then Return DefaultDate
            Return DirectCast(mdrSource("SystemTime"), Date)
        End Get
        Set(ByVal value As Date)
            Dim lOldValue As Object = mdrSource("SystemTime")
            mdrSource("SystemTime") = value
            RaiseEvent SystemTime_Changed(lOldValue)
        End Set
    End Property
    Public Property SynchronizationStatus() As Int16
        Get
            ' A null cell reads as 0, indistinguishable from a stored 0, and the cell must be an
            ' exact Int16 to unbox.
            If mdrSource.IsNull("SynchronizationStatus") Then Return Nothing
            Return DirectCast(mdrSource("SynchronizationStatus"), Int16)
        End Get
        Set(ByVal value As Int16)
            ' This setter raises no event, so a change is seen only by rereading the row; the same
            ' goes for the other three synchronization properties.
            Dim lOldValue As Object = mdrSource("SynchronizationStatus")
            mdrSource("SynchronizationStatus") = value
        End Set
    End Property
    Public Property SynchronizeTableMode() As Int16
        Get
            ' Same null and exact-type rules as SynchronizationStatus: null reads as 0 and the
            ' cell must hold an Int16.
            If mdrSource.IsNull("SynchronizeTableMode") Then Return Nothing
            Return DirectCast(mdrSource("SynchronizeTableMode"), Int16)
        End Get
        Set(ByVal value As Int16)
            Dim lOldValue As Object = mdrSource("SynchronizeTableMode")
            mdrSource("SynchronizeTableMode") = value
        End Set
    End Property
    Public Property SynchronizeTableFlag() As Int16
        Get
            ' A null flag reads as 0, the same as a flag stored as 0.
            If mdrSource.IsNull("SynchronizeTableFlag") Then Return Nothing
            Return DirectCast(mdrSource("SynchronizeTableFlag"), Int16)
        End Get
        Set(ByVal value As Int16)
            Dim lOldValue As Object = mdrSource("SynchronizeTableFlag")
            mdrSource("SynchronizeTableFlag") = value
        End Set
    End Property
    Public Property SynchronizeTagsBuffer() As Int16
        Get
            ' Null reads as 0; a column stored with any other integer width would fail the
            ' DirectCast.
            If mdrSource.IsNull("SynchronizeTagsBuffer") Then Return Nothing
            Return DirectCast(mdrSource("SynchronizeTagsBuffer"), Int16)
        End Get
        Set(ByVal value As Int16)
            Dim lOldValue As Object = mdrSource("SynchronizeTagsBuffer")
            mdrSource("SynchronizeTagsBuffer") = value
        End Set
    End Property
    Public Property SaveSetting() As Byte
        Get
            ' Same Byte rules as the firmware properties: null reads as 0 and only an exact Byte
            ' cell unboxes.
            If mdrSource.IsNull("SaveSetting") Then Return Nothing
            Return DirectCast(mdrSource("SaveSetting"), Byte)
        End Get
        Set(ByVal value As Byte)
            Dim lOldValue As Object = mdrSource("SaveSetting")
            ' The write goes only into the row; the setter does nothing more than record the value
            ' and raise SaveSetting_Changed.
            mdrSource("SaveSetting") = value
            RaiseEvent SaveSetting_Changed(lOldValue)
        End Set
    End Property
    Public Property RebootSystem() As Byte
        Get
            ' Null reads as 0, so an unset reboot cell looks the same as one explicitly set to 0.
            If mdrSource.IsNull("RebootSystem") Then Return Nothing
            Return DirectCast(mdrSource("RebootSystem"), Byte)
        End Get
        Set(ByVal value As Byte)
            Dim lOldValue As Object = mdrSource("RebootSystem")
            ' As with the other setters, assigning the current value again still overwrites the
            ' cell and raises RebootSystem_Changed with the prior cell.
            mdrSource("RebootSystem") = value
            RaiseEvent RebootSystem_Changed(lOldValue)
        End Set
    End Property

End Class
