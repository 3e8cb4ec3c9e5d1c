' Stand-in for an HS3 server: every answer is computed from the house file's devices, events
' and settings. Calls that change or log something are printed on the console.

Imports System.Net
Imports HomeSeerAPI
Imports HomeSeerAPI.CAPI
Imports HomeSeerAPI.VSVGPairs
Imports HSCF.Communication.Scs.Communication.EndPoints.Tcp
Imports HSCF.Communication.ScsServices.Service
Imports Scheduler.Classes

''' <summary>
''' Answers IHSApplication calls from a house file loaded once, not from live devices. Calls that
''' would act on devices, events, scripts or the log only change this in-memory copy or print to the
''' console, unlike a real HS server.
''' </summary>
Public Class HsApplication
    Implements IHSApplication

    Public Const HsPort As Integer = 10400

    Private Class HouseDevice
        Public Info As DeviceClass
        Public Xml As XElement
        Public Value As Double
        Public Text As String
        Public LastSet As Date
        Public LastChange As Date
    End Class

    Private ReadOnly Devices As New List(Of HouseDevice)
    Private ReadOnly Events As New List(Of strEventData)
    Private ReadOnly Settings As New List(Of XElement)
    Private Service As ScsServiceApplication
    Private Web As HttpListener

    ''' <summary>Loads the house and starts serving it, HS calls and web images alike.</summary>
    Public Shared Function Start(housePath As String) As HsApplication
        Dim house As XElement = XElement.Load(housePath)
        Dim app As New HsApplication
        app.Settings.AddRange(house.<setting>)
        For Each e As XElement In house.<event>
            app.Events.Add(New strEventData With {.GroupName = e.@group, .Event_Name = e.@name})
        Next
        For Each d As XElement In house.<device>
            app.Devices.Add(ReadDevice(d))
        Next
        app.Service = ScsServiceBuilder.CreateService(New ScsTcpEndPoint("127.0.0.1", HsPort))
        app.Service.AddService(Of IHSApplication, HsApplication)(app)
        app.Service.Start()
        app.Web = New HttpListener
        For Each host As String In {"127.0.0.1", "localhost"}
            app.Web.Prefixes.Add("http://" & host & ":" & app.GetINISetting("Settings", "gWebSvrPort", "80", "") & "/")
        Next
        app.Web.Start()
        app.Web.BeginGetContext(AddressOf app.ServeWeb, Path.Combine(Path.GetDirectoryName(Path.GetFullPath(housePath)), "html"))
        Return app
    End Function

    Public Sub [Stop]()
        Service.Stop()
        Web.Close()
    End Sub

    Private Shared Function ReadDevice(d As XElement) As HouseDevice
        Dim info As New DeviceClass With {
            .DevRef = CInt(d.@ref), .DevName = d.@name, .DevLocation = d.@location, .DevLocation2 = d.@location2,
            .DevAddress = d.@address, .DevCode = d.@code, .DevInterface = d.@interface, .DevTypeString = d.@type,
            .DevRelationship = CType([Enum].Parse(GetType(Enums.eRelationship), d.@relationship), Enums.eRelationship),
            .DevAssociated = d.<associated>.Select(Function(a) CInt(a.@ref)).ToArray(),
            .DevStatusSupport = CBool(d.@statusSupport), .DevCanDim = CBool(d.@canDim)}
        info.DevTypeInfo.Device_API_Description = d.@api
        info.DevTypeInfo.Device_Type_Description = d.@typeName
        info.DevTypeInfo.Device_SubType_Description = d.@subType
        For Each flag As String In d.@misc.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            info.DevMisc = info.DevMisc Or CInt([Enum].Parse(GetType(Enums.dvMISC), flag))
        Next
        If d.<extra>.Any() Then
            info.DevExtraData = New PlugExtraData.clsPlugExtraData
            For Each x As XElement In d.<extra>
                Dim item As Object = Nothing
                If x.@string IsNot Nothing Then item = x.@string
                If x.@bytes IsNot Nothing Then item = Enumerable.Range(0, x.@bytes.Length \ 2).Select(Function(i) Convert.ToByte(x.@bytes.Substring(2 * i, 2), 16)).ToArray()
                If x.@integer IsNot Nothing Then item = CInt(x.@integer)
                If x.@name Is Nothing Then
                    info.DevExtraData.AddUnNamed(item)
                Else
                    info.DevExtraData.AddNamed(x.@name, item)
                End If
            Next
        End If
        Return New HouseDevice With {.Info = info, .Xml = d, .Value = CDbl(d.@value), .Text = d.@string,
            .LastSet = CDate(d.@lastChange), .LastChange = CDate(d.@lastChange)}
    End Function

    Private Sub ServeWeb(result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = Web.EndGetContext(result)
        Catch ex As Exception
            Exit Sub
        End Try
        Web.BeginGetContext(AddressOf ServeWeb, result.AsyncState)
        Dim file As String = Path.Combine(CStr(result.AsyncState), context.Request.Url.AbsolutePath.TrimStart("/"c))
        If IO.File.Exists(file) Then
            Dim data As Byte() = IO.File.ReadAllBytes(file)
            context.Response.OutputStream.Write(data, 0, data.Length)
        Else
            context.Response.StatusCode = 404
        End If
        context.Response.Close()
    End Sub

    Private Function Find(dvRef As Integer) As HouseDevice
        Return Devices.FirstOrDefault(Function(d) d.Info.DevRef = dvRef)
    End Function

    Private Shared Function InRange(r As XElement, value As Double) As Boolean
        Return value >= CDbl(r.@start) AndAlso value <= CDbl(r.@end)
    End Function

    Public ReadOnly Property APIVersion As Double Implements IHSApplication.APIVersion
        Get
            Return 3.0
        End Get
    End Property

    Public Function Version() As String Implements IHSApplication.Version
        Return "3.0 stand-in"
    End Function

    ''' <summary>
    ''' Prints to the console only; a real HS server writes the entry to its log.
    ''' </summary>
    Public Sub WriteLog(mType As String, message As String) Implements IHSApplication.WriteLog
        Console.WriteLine("WriteLog [" & mType & "] " & message)
    End Sub

    Public Function GetDeviceEnumerator() As clsDeviceEnumeration Implements IHSApplication.GetDeviceEnumerator
        Return New clsDeviceEnumeration(Devices.Select(Function(d) d.Info))
    End Function

    Public Function GetDeviceByRef(dvRef As Integer) As DeviceClass Implements IHSApplication.GetDeviceByRef
        Return Find(dvRef)?.Info
    End Function

    Public Function GetDeviceParentRefByRef(dvRef As Integer) As Integer Implements IHSApplication.GetDeviceParentRefByRef
        Dim root As HouseDevice = Devices.FirstOrDefault(Function(d) d.Info.DevRelationship = Enums.eRelationship.Parent_Root AndAlso d.Info.DevAssociated.Contains(dvRef))
        Return If(root Is Nothing, 0, root.Info.DevRef)
    End Function

    Public Function DeviceValue(dvRef As Integer) As Integer Implements IHSApplication.DeviceValue
        Return CInt(Math.Truncate(Find(dvRef).Value))
    End Function

    Public Function DeviceValueEx(dvRef As Integer) As Double Implements IHSApplication.DeviceValueEx
        Return Find(dvRef).Value
    End Function

    Public Function DeviceString(dvRef As Integer) As String Implements IHSApplication.DeviceString
        Return Find(dvRef).Text
    End Function

    Public Function DeviceDateTime(dvRef As Integer) As Date Implements IHSApplication.DeviceDateTime
        Return Find(dvRef).LastSet
    End Function

    Public Function DeviceLastChangeRef(dvRef As Integer) As Date Implements IHSApplication.DeviceLastChangeRef
        Return Find(dvRef).LastChange
    End Function

    Public Function DeviceTime(dvRef As Integer) As Integer Implements IHSApplication.DeviceTime
        Return CInt(Math.Floor((Date.Now - Find(dvRef).LastChange).TotalMinutes))
    End Function

    Public Function DeviceVSP_GetAllStatus(dvRef As Integer) As VSPair() Implements IHSApplication.DeviceVSP_GetAllStatus
        Return Find(dvRef).Xml.Elements().Where(Function(p) p.Name = "pair" OrElse p.Name = "range").Select(Function(p) If(p.Name = "pair",
            New VSPair With {.PairType = VSVGPairType.SingleValue, .Value = CDbl(p.@value)},
            New VSPair With {.PairType = VSVGPairType.Range, .RangeStart = CDbl(p.@start), .RangeEnd = CDbl(p.@end)})).ToArray()
    End Function

    Public Function DeviceVSP_GetStatus(dvRef As Integer, value As Double, kind As ePairStatusControl) As String Implements IHSApplication.DeviceVSP_GetStatus
        Dim d As HouseDevice = Find(dvRef)
        Dim pair As XElement = d.Xml.<pair>.FirstOrDefault(Function(p) CDbl(p.@value) = value)
        If pair IsNot Nothing Then Return pair.@status
        Dim range As XElement = d.Xml.<range>.FirstOrDefault(Function(r) InRange(r, value))
        If range Is Nothing Then Return ""
        Return range.@prefix & value.ToString("F" & If(range.@decimals, "0")) & range.@suffix
    End Function

    Public Function DeviceVGP_GetGraphic(dvRef As Integer, value As Double) As String Implements IHSApplication.DeviceVGP_GetGraphic
        Dim d As HouseDevice = Find(dvRef)
        Dim pair As XElement = d.Xml.<pair>.FirstOrDefault(Function(p) CDbl(p.@value) = value)
        If pair Is Nothing Then pair = d.Xml.<range>.FirstOrDefault(Function(r) InRange(r, value))
        Return If(pair?.@graphic, "")
    End Function

    Public Function CAPIGetStatus(dvRef As Integer) As CAPIStatus Implements IHSApplication.CAPIGetStatus
        Dim value As Double = Find(dvRef).Value
        Return New CAPIStatus With {.Value = value, .Status = DeviceVSP_GetStatus(dvRef, value, ePairStatusControl.Status)}
    End Function

    ''' <summary>
    ''' singleRangeEntry is ignored: each control element gives one entry, ranges included, whereas
    ''' a real server lists each value of a range when it is False.
    ''' </summary>
    Public Function CAPIGetControlEx(dvRef As Integer, singleRangeEntry As Boolean) As CAPIControl() Implements IHSApplication.CAPIGetControlEx
        Return Find(dvRef).Xml.<control>.Select(Function(c) New CAPIControl With {
            .Ref = dvRef, .Label = c.@label, .ControlType = c.@type,
            .ControlUse = CType([Enum].Parse(GetType(ePairControlUse), c.@use), ePairControlUse),
            .ControlValue = CDbl(If(c.@value, c.@start)),
            .Range = If(c.@start Is Nothing, Nothing, New CAPIRange With {.RangeStart = CDbl(c.@start), .RangeEnd = CDbl(c.@end),
                .RangeStatusDecimals = CInt(If(c.@decimals, "0")), .RangeStatusPrefix = c.@prefix, .RangeStatusSuffix = c.@suffix})}).ToArray()
    End Function

    Public Function CAPIGetSingleControl(dvRef As Integer, singleRangeEntry As Boolean, label As String, exactCase As Boolean, contains As Boolean) As CAPIControl Implements IHSApplication.CAPIGetSingleControl
        Dim comparison As StringComparison = If(exactCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Return CAPIGetControlEx(dvRef, singleRangeEntry).FirstOrDefault(Function(c) If(contains, c.Label.IndexOf(label, comparison) >= 0, c.Label.Equals(label, comparison)))
    End Function

    Public Function CAPIGetSingleControlByUse(dvRef As Integer, use As ePairControlUse) As CAPIControl Implements IHSApplication.CAPIGetSingleControlByUse
        Return CAPIGetControlEx(dvRef, True).FirstOrDefault(Function(c) c.ControlUse = use)
    End Function

    ''' <summary>
    ''' Sets the value and status directly and always reports success; a real server hands the
    ''' control to the device's owning plug-in.
    ''' </summary>
    Public Function CAPIControlHandler(control As CAPIControl) As CAPIControlResponse Implements IHSApplication.CAPIControlHandler
        Dim d As HouseDevice = If(control Is Nothing, Nothing, Find(control.Ref))
        If d Is Nothing Then Return CAPIControlResponse.All_Failed
        d.LastSet = Date.Now
        If d.Value <> control.ControlValue Then d.LastChange = d.LastSet
        d.Value = control.ControlValue
        d.Text = DeviceVSP_GetStatus(control.Ref, d.Value, ePairStatusControl.Status)
        Console.WriteLine("CAPIControlHandler: device " & control.Ref & " " & control.Label & " = " & d.Value)
        Return CAPIControlResponse.All_Success
    End Function

    Public Function Event_Info_All() As strEventData() Implements IHSApplication.Event_Info_All
        Return Events.ToArray()
    End Function

    Public Function TriggerEvent(groupAndName As String) As Integer Implements IHSApplication.TriggerEvent
        If Events.Any(Function(e) e.GroupName & " " & e.Event_Name = groupAndName) Then
            Console.WriteLine("TriggerEvent: " & groupAndName & " ran")
            Return 1
        End If
        Console.WriteLine("TriggerEvent: " & groupAndName & " not found")
        Return 0
    End Function

    ''' <summary>
    ''' Runs no script and returns Nothing, where a real server runs the script and returns its
    ''' result.
    ''' </summary>
    Public Function RunScriptFunc(scriptName As String, entryPoint As String, parameters As Object, wait As Boolean, singleInstance As Boolean) As Object Implements IHSApplication.RunScriptFunc
        Console.WriteLine("RunScriptFunc: " & scriptName & " " & entryPoint & "(" & CStr(parameters) & ")")
        Return Nothing
    End Function

    ''' <summary>
    ''' fileName is ignored: every lookup reads the house's setting elements, where a real server
    ''' reads the named INI file.
    ''' </summary>
    Public Function GetINISetting(section As String, key As String, defaultValue As String, fileName As String) As String Implements IHSApplication.GetINISetting
        Dim setting As XElement = Settings.FirstOrDefault(Function(s) s.@section = section AndAlso s.@name = key)
        Return If(setting Is Nothing, defaultValue, setting.@value)
    End Function

End Class
