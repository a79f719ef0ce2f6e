' Exposes one data row of system configuration as typed properties: each column getter reads a
' named column of mdrSource and returns an empty string, zero or DefaultDate when that column is
' null, and most setters capture the prior column value, overwrite the column and raise a private
' change event carrying that prior value. Several properties are computed from stored ones rather
' than having a column of their own. HostNameOrAddress chooses between Hostname and
' IP4HostAddress. The seven WD_ properties are single bits of ScheduleWorkDay. The IntervalTime_
' and Intervaltime_ properties present the IntervalTime second count as a TimeSpan string or as
' day, hour, minute and second parts. These derived setters go through the stored property
' setters, so one assignment may write more than one column and raise more than one event. The
' DataRow constructor hands its row to the base SourceRow.
Imports System.Net.IPAddress


''' <summary>
''' Every column is bound by a literal name string, so a misspelt or renamed column fails only at
''' run time, when IsNull or Item is reached. Getters use DirectCast, which needs the boxed column
''' value to be exactly the declared type: an Integer held in a column read through an Int16
''' property throws InvalidCastException rather than converting.
''' </summary>
Public Class bcSystemConfig
    Inherits NSSLib.cNStepEntity

    ''' <summary>
    ''' Fixed at 80 regardless of the row; no column backs it and it cannot be set.
    ''' </summary>
    Public ReadOnly Property NumberOfDataTags() As Integer
        Get
            Return 80
        End Get
    End Property


    ''' <summary>
    ''' A null column reads as an empty string, so callers cannot tell a null column from a stored
    ''' empty string; the setter writes Value exactly as given.
    ''' </summary>
    Public Property ModuleName() As String
        Get
            If mdrSource.IsNull("ModuleName") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("ModuleName"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            ' Read before the write, so that the event can report what was replaced rather than
            ' the new value.
            xOldValue = mdrSource.Item("ModuleName")
            mdrSource.Item("ModuleName") = Value
            RaiseEvent ModuleName_Changed(xOldValue)
        End Set
    End Property

    ''' <summary>
    ''' Declared Private, so only handlers inside this class could subscribe; the argument is the
    ''' prior column value, typed as Object.
    ''' </summary>
    Private Event ModuleName_Changed(ByVal xOldValue As Object)


    Public Property GroupName() As String
        Get
            If mdrSource.IsNull("GroupName") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("GroupName"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("GroupName")
            mdrSource.Item("GroupName") = Value
            RaiseEvent SiteName_Changed(xOldValue)
        End Set
    End Property

    Private Event SiteName_Changed(ByVal xOldValue As Object)


    Public Property Hostname() As String
        Get
            If mdrSource.IsNull("Hostname") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("Hostname"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("Hostname")
            mdrSource.Item("Hostname") = Value
            RaiseEvent Hostname_Changed(xOldValue)
        End Set
    End Property

    Private Event Hostname_Changed(ByVal xOldValue As Object)


    Public Property HostNameOrAddress() As String
        Get
            If Hostname.Trim.Length > 0 Then Return Hostname
            Return IP4HostAddress
        End Get
        Set(ByVal Value As String)
            ' The parse decides which column the text belongs in, and the other column is reset so
            ' that the getter gives back the same host: a parsed address clears Hostname, and a
            ' name sets the address to 0.0.0.0.
            Try
                Dim x As System.Net.IPAddress
                ' IPAddress.Parse accepts IPv6 text too, so "::1" also lands in IP4HostAddress;
                ' what gets stored is the parser's ToString form, not Value as typed.
                x = System.Net.IPAddress.Parse(Value)
                IP4HostAddress = x.ToString()
                ' Cleared after the address is written, so both columns change and each raises its
                ' own change event.
                Hostname = ""
            Catch ex As Exception
                Hostname = Value
                IP4HostAddress = "0.0.0.0"
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Held in the column as plain text and returned exactly as stored; a null column reads as an
    ''' empty string.
    ''' </summary>
    Public Property GroupPassword() As String
        Get
            If mdrSource.IsNull("GroupPassword") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("GroupPassword"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("GroupPassword")
            mdrSource.Item("GroupPassword") = Value
            RaiseEvent HostPassword_Changed(xOldValue)
        End Set
    End Property

    Private Event HostPassword_Changed(ByVal xOldValue As Object)


    Public Property HostScriptFile() As String
        Get
            If mdrSource.IsNull("HostScriptFile") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("HostScriptFile"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("HostScriptFile")
            mdrSource.Item("HostScriptFile") = Value
            RaiseEvent HostScriptFile_Changed(xOldValue)
        End Set
    End Property

    Private Event HostScriptFile_Changed(ByVal xOldValue As Object)



    Public Property HostTableName() As String
        Get
            If mdrSource.IsNull("HostTableName") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("HostTableName"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("HostTableName")
            mdrSource.Item("HostTableName") = Value
            RaiseEvent HostScriptFile_Changed(xOldValue)
        End Set
    End Property


    Private Event Scriptpath_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' The address, mask, gateway and DNS entries are free text; unlike HostNameOrAddress, nothing
    ''' here parses or validates them.
    ''' </summary>
    Public Property IP4Address() As String
        Get
            If mdrSource.IsNull("IP4Address") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("IP4Address"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IP4Address")
            mdrSource.Item("IP4Address") = Value
            RaiseEvent IP4Address_Changed(xOldValue)
        End Set
    End Property

    Private Event IP4Address_Changed(ByVal xOldValue As Object)


    Public Property IP4SubnetMask() As String
        Get
            If mdrSource.IsNull("IP4SubnetMask") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("IP4SubnetMask"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IP4SubnetMask")
            mdrSource.Item("IP4SubnetMask") = Value
            RaiseEvent IP4SubnetMask_Changed(xOldValue)
        End Set
    End Property

    Private Event IP4SubnetMask_Changed(ByVal xOldValue As Object)


    Public Property IP4DefaultGateway() As String
        Get
            If mdrSource.IsNull("IP4DefaultGateway") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("IP4DefaultGateway"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IP4DefaultGateway")
            mdrSource.Item("IP4DefaultGateway") = Value
            RaiseEvent IP4DefaultGateway_Changed(xOldValue)
        End Set
    End Property

    Private Event IP4DefaultGateway_Changed(ByVal xOldValue As Object)


    Public Property IP4DnsPrimary() As String
        Get
            If mdrSource.IsNull("IP4DnsPrimary") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("IP4DnsPrimary"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IP4DnsPrimary")
            mdrSource.Item("IP4DnsPrimary") = Value
            RaiseEvent IP4DnsPrimary_Changed(xOldValue)
        End Set
    End Property

    Private Event IP4DnsPrimary_Changed(ByVal xOldValue As Object)


    Public Property IP4DnsSecondary() As String
        Get
            If mdrSource.IsNull("IP4DnsSecondary") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("IP4DnsSecondary"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IP4DnsSecondary")
            mdrSource.Item("IP4DnsSecondary") = Value
            RaiseEvent IP4DnsSecondary_Changed(xOldValue)
        End Set
    End Property

    Private Event IP4DnsSecondary_Changed(ByVal xOldValue As Object)


    Public Property IP4HostAddress() As String
        Get
            If mdrSource.IsNull("IP4HostAddress") Then
                Return ""
            Else
                Return DirectCast(mdrSource.Item("IP4HostAddress"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IP4HostAddress")
            mdrSource.Item("IP4HostAddress") = Value
            RaiseEvent IP4HostAddress_Changed(xOldValue)
        End Set
    End Property

    Private Event IP4HostAddress_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' A null column reads as port 0, so zero means either an unset port or a stored 0. The column
    ''' must hold a boxed Integer for DirectCast to succeed.
    ''' </summary>
    Public Property HostPort() As Integer
        Get
            If mdrSource.IsNull("HostPort") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("HostPort"), Integer)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("HostPort")
            mdrSource.Item("HostPort") = Value
            RaiseEvent HostPort_Changed(xOldValue)
        End Set
    End Property

    Private Event HostPort_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' An Int16 flag rather than a Boolean; a null column reads as 0, the same as a stored 0.
    ''' </summary>
    Public Property DHCPEnable() As Int16
        Get
            If mdrSource.IsNull("DHCPEnable") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("DHCPEnable"), Int16)
            End If
        End Get
        Set(ByVal Value As Int16)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("DHCPEnable")
            mdrSource.Item("DHCPEnable") = Value
            RaiseEvent DHCPEnable_Changed(xOldValue)
        End Set
    End Property

    Private Event DHCPEnable_Changed(ByVal xOldValue As Object)

    Public Property UseStaticDNS() As Int16
        Get
            If mdrSource.IsNull("UseStaticDNS") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("UseStaticDNS"), Int16)
            End If
        End Get
        Set(ByVal Value As Int16)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("UseStaticDNS")
            mdrSource.Item("UseStaticDNS") = Value

        End Set
    End Property

    Public Property LoggingEnable() As Int16
        Get
            If mdrSource.IsNull("LoggingEnable") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("LoggingEnable"), Int16)
            End If
        End Get
        Set(ByVal Value As Int16)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("LoggingEnable")
            mdrSource.Item("LoggingEnable") = Value
            RaiseEvent LoggingEnable_Changed(xOldValue)
        End Set
    End Property

    Private Event LoggingEnable_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' A null column reads as mode 0, so it is indistinguishable from a stored mode 0.
    ''' </summary>
    Public Property DataTransferMode() As Int16
        Get
            If mdrSource.IsNull("DataTransferMode") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("DataTransferMode"), Int16)
            End If
        End Get
        Set(ByVal Value As Int16)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("DataTransferMode")
            mdrSource.Item("DataTransferMode") = Value
            RaiseEvent DataTransferMode_Changed(xOldValue)
        End Set
    End Property

    Private Event DataTransferMode_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' Counts whole seconds. It is the single stored value behind IntervalTime_TimeFormat and the
    ''' four Intervaltime_ part properties, and each of their setters ends by writing here and
    ''' raising IntervalTime_Changed.
    ''' </summary>
    Public Property IntervalTime() As Integer
        Get
            If mdrSource.IsNull("IntervalTime") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("IntervalTime"), Integer)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("IntervalTime")
            mdrSource.Item("IntervalTime") = Value
            RaiseEvent IntervalTime_Changed(xOldValue)
        End Set
    End Property

    Private Event IntervalTime_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' A null column reads as the inherited DefaultDate instead of throwing, so callers see that
    ''' value whenever no start is stored.
    ''' </summary>
    Public Property ScheduleStart() As DateTime
        Get
            If mdrSource.IsNull("ScheduleStart") Then
                Return DefaultDate
            Else
                Return DirectCast(mdrSource.Item("ScheduleStart"), DateTime)
            End If
        End Get
        Set(ByVal Value As DateTime)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("ScheduleStart")
            mdrSource.Item("ScheduleStart") = Value
            RaiseEvent ScheduleStart_Changed(xOldValue)
        End Set
    End Property

    Private Event ScheduleStart_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' Same null handling as ScheduleStart: an empty column reads as DefaultDate.
    ''' </summary>
    Public Property ScheduleStop() As DateTime
        Get
            If mdrSource.IsNull("ScheduleStop") Then
                Return DefaultDate
            Else
                Return DirectCast(mdrSource.Item("ScheduleStop"), DateTime)
            End If
        End Get
        Set(ByVal Value As DateTime)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("ScheduleStop")
            mdrSource.Item("ScheduleStop") = Value
            RaiseEvent ScheduleStop_Changed(xOldValue)
        End Set
    End Property

    Private Event ScheduleStop_Changed(ByVal xOldValue As Object)

    ''' <summary>
    ''' A weekday bit mask read and written through the WD_ properties: &amp;H1 is Sunday, &amp;H2
    ''' Monday, and so on, doubling up to &amp;H40 for Saturday. For example, 62 (&amp;H3E) has
    ''' Monday through Friday set.
    ''' </summary>
    Public Property ScheduleWorkDay() As Int16
        Get
            If mdrSource.IsNull("ScheduleWorkDay") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("ScheduleWorkDay"), Int16)
            End If
        End Get
        Set(ByVal Value As Int16)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("ScheduleWorkDay")
            mdrSource.Item("ScheduleWorkDay") = Value
            RaiseEvent ScheduleWorkDay_Changed(xOldValue)
        End Set
    End Property

    Private Event ScheduleWorkDay_Changed(ByVal xOldValue As Object)

    Public Property WriteBackEnable() As Int16
        Get
            If mdrSource.IsNull("WriteBackEnable") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("WriteBackEnable"), Int16)
            End If
        End Get
        Set(ByVal Value As Int16)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("WriteBackEnable")
            mdrSource.Item("WriteBackEnable") = Value
            RaiseEvent WriteBackEnable_Changed(xOldValue)
        End Set
    End Property

    Private Event WriteBackEnable_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' Unlike the Int16 and Integer columns, this one must hold a boxed UInt32 for DirectCast; a
    ''' value stored as Integer throws InvalidCastException when read.
    ''' </summary>
    Public Property WriteBackInterval() As UInt32
        Get
            If mdrSource.IsNull("WriteBackInterval") Then
                Return 0
            Else
                Return DirectCast(mdrSource.Item("WriteBackInterval"), UInt32)
            End If
        End Get
        Set(ByVal Value As UInt32)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("WriteBackInterval")
            mdrSource.Item("WriteBackInterval") = Value
            RaiseEvent WriteBackInterval_Changed(xOldValue)
        End Set
    End Property

    Private Event WriteBackInterval_Changed(ByVal xOldValue As Object)


    Public Property ExtraEnable() As UInt32
        Get
            If mdrSource.IsNull("ExtrasEnable") Then
                Return 0
            Else
                ' The column is read as Int16 and widened to UInt32. A negative stored value
                ' such as -1 makes CUInt throw an OverflowException. The column name is
                ' "ExtrasEnable", not the property name.
                Return CUInt(DirectCast(mdrSource.Item("ExtrasEnable"), Int16))
            End If
        End Get
        Set(ByVal Value As UInt32)
            Dim xOldValue As Object

            xOldValue = mdrSource.Item("ExtrasEnable")
            mdrSource.Item("ExtrasEnable") = Value
            RaiseEvent ExtraEnable_Changed(xOldValue)
        End Set
    End Property

    Private Event ExtraEnable_Changed(ByVal xOldValue As Object)


    ''' <summary>
    ''' Each WD_ getter tests one bit of ScheduleWorkDay. Each setter reads the whole mask, sets or
    ''' clears its bit and writes the mask back, which raises ScheduleWorkDay_Changed once per
    ''' assignment.
    ''' </summary>
    Public Property WD_Sunday() As Boolean
        Get
            Return ((ScheduleWorkDay And &H1) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ' An Int16 Or an Integer literal widens to Integer, so CShort narrows the result
                ' back; adding bit 0 cannot push it out of Int16 range.
                ScheduleWorkDay = CShort(xV Or &H1)
            Else
                ' The clear mask keeps only the other six day bits, so besides Sunday it also
                ' drops any bit at &H80 or above: &H3F becomes &H3E, and &H81 becomes 0.
                ScheduleWorkDay = CShort(xV And &H7E)
            End If
        End Set
    End Property

    Public Property WD_Monday() As Boolean
        Get
            Return ((ScheduleWorkDay And &H2) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ScheduleWorkDay = CShort(xV Or &H2)
            Else
                ' Example: &H3F And &H7D gives &H3D, which leaves Sunday and Tuesday through
                ' Friday still set.
                ScheduleWorkDay = CShort(xV And &H7D)
            End If
        End Set
    End Property

    Public Property WD_Tuesday() As Boolean
        Get
            Return ((ScheduleWorkDay And &H4) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ScheduleWorkDay = CShort(xV Or &H4)
            Else
                ScheduleWorkDay = CShort(xV And &H7B)
            End If
        End Set
    End Property

    Public Property WD_Wednesday() As Boolean
        Get
            Return ((ScheduleWorkDay And &H8) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ScheduleWorkDay = CShort(xV Or &H8)
            Else
                ' &H77 keeps every day bit except &H8, so &H3E becomes &H36 (Monday, Tuesday,
                ' Thursday and Friday).
                ScheduleWorkDay = CShort(xV And &H77)
            End If
        End Set
    End Property

    Public Property WD_Thursday() As Boolean
        Get
            Return ((ScheduleWorkDay And &H10) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ScheduleWorkDay = CShort(xV Or &H10)
            Else
                ScheduleWorkDay = CShort(xV And &H6F)
            End If
        End Set
    End Property

    Public Property WD_Friday() As Boolean
        Get
            Return ((ScheduleWorkDay And &H20) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ScheduleWorkDay = CShort(xV Or &H20)
            Else
                ScheduleWorkDay = CShort(xV And &H5F)
            End If
        End Set
    End Property

    Public Property WD_Saturday() As Boolean
        Get
            ' &H40 is the highest day bit. Every mask used is positive, so the > 0 test still
            ' works when the stored Int16 is negative.
            Return ((ScheduleWorkDay And &H40) > 0)
        End Get
        Set(ByVal Value As Boolean)
            Dim xV As Int16 = ScheduleWorkDay

            If Value Then
                ScheduleWorkDay = CShort(xV Or &H40)
            Else
                ' &H3F keeps Sunday through Friday; like every clear mask, it also zeroes any bits
                ' above &H40.
                ScheduleWorkDay = CShort(xV And &H3F)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A text view of IntervalTime in TimeSpan's default format: 3725 seconds reads as "01:02:05"
    ''' and 90061 as "1.01:01:01", with the day part shown only when it is nonzero.
    ''' </summary>
    Public Property IntervalTime_TimeFormat() As String
        Get
            'Construct TimeSpan struct from IntervalTime.
            Dim xT As New System.TimeSpan(0, 0, IntervalTime)

            Return xT.ToString()
        End Get
        Set(ByVal Value As String)
            Dim xT As System.TimeSpan

            ' Parse accepts forms such as "hh:mm:ss" and "d.hh:mm:ss" and reads a bare number as
            ' days, so "5" becomes 432000 seconds. Unparsable text throws FormatException before
            ' anything is written.
            xT = System.TimeSpan.Parse(Value)
            ' CInt rounds fractional seconds to the nearest whole number, ties to even, so
            ' "00:00:01.5" stores 2; a total beyond Integer range throws OverflowException.
            IntervalTime = CInt(xT.TotalSeconds)
        End Set
    End Property

    ''' <summary>
    ''' Each Intervaltime_ part property splits IntervalTime into days, hours, minutes and seconds,
    ''' replaces one part and stores the recombined total. For 3725 seconds, Days reads 0, Hours 1,
    ''' Mins 2 and Secs 5.
    ''' </summary>
    Public Property Intervaltime_Days() As Integer
        Get
            Return System.TimeSpan.FromSeconds(IntervalTime).Days
        End Get
        Set(ByVal Value As Integer)
            Dim xT, xT1 As System.TimeSpan

            xT = System.TimeSpan.FromSeconds(IntervalTime)
            ' The TimeSpan constructor normalises parts that fall outside their usual range, so
            ' Value need not stay within one clock field.
            xT1 = New System.TimeSpan(Value, xT.Hours, xT.Minutes, xT.Seconds)
            IntervalTime = CInt(xT1.TotalSeconds)
        End Set
    End Property

    Public Property Intervaltime_Hours() As Integer
        Get
            Return System.TimeSpan.FromSeconds(IntervalTime).Hours
        End Get
        Set(ByVal Value As Integer)
            Dim xT, xT1 As System.TimeSpan

            xT = System.TimeSpan.FromSeconds(IntervalTime)
            ' Example: with 3725 stored, setting Hours to 25 builds 0 days 25:02:05 and stores
            ' 90125; afterwards Days reads 1 and Hours reads 1.
            xT1 = New System.TimeSpan(xT.Days, Value, xT.Minutes, xT.Seconds)
            IntervalTime = CInt(xT1.TotalSeconds)
        End Set
    End Property

    Public Property Intervaltime_Mins() As Integer
        Get
            Return System.TimeSpan.FromSeconds(IntervalTime).Minutes
        End Get
        Set(ByVal Value As Integer)
            Dim xT, xT1 As System.TimeSpan

            xT = System.TimeSpan.FromSeconds(IntervalTime)
            ' Example: with 3725 stored, setting Mins to 30 stores 1 h 30 min 5 s, which is 5405
            ' seconds.
            xT1 = New System.TimeSpan(xT.Days, xT.Hours, Value, xT.Seconds)
            IntervalTime = CInt(xT1.TotalSeconds)
        End Set
    End Property

    Public Property Intervaltime_Secs() As Integer
        Get
            Return System.TimeSpan.FromSeconds(IntervalTime).Seconds
        End Get
        Set(ByVal Value As Integer)
            Dim xT, xT1 As System.TimeSpan

            xT = System.TimeSpan.FromSeconds(IntervalTime)
            ' Example: with 3725 stored, setting Secs to 75 gives 1 h 2 min 75 s, or 3795 seconds,
            ' which reads back as Mins 3 and Secs 15.
            xT1 = New System.TimeSpan(xT.Days, xT.Hours, xT.Minutes, Value)
            IntervalTime = CInt(xT1.TotalSeconds)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other constructor, this one assigns no row.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' xdr is never reassigned, so ByRef leaves the caller's variable as it was; the row itself is
    ''' handed to the base SourceRow property.
    ''' </summary>
    Public Sub New(ByRef xdr As System.Data.DataRow)
        MyBase.New()
        MyBase.SourceRow = xdr
    End Sub

End Class
