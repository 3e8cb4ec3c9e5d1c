' Stand-in for HomeSeer's HomeSeerAPI library: the interface of an HS3 server and the data
' types that travel with its calls, with only the members that galteRel and the stand-in
' server use. Written from those callers.

Namespace HomeSeerAPI

    Public Interface IHSApplication
        ReadOnly Property APIVersion As Double
        Function Version() As String
        Sub WriteLog(mType As String, message As String)
        Function GetDeviceEnumerator() As Scheduler.Classes.clsDeviceEnumeration
        Function GetDeviceByRef(dvRef As Integer) As Scheduler.Classes.DeviceClass
        Function GetDeviceParentRefByRef(dvRef As Integer) As Integer
        Function DeviceValue(dvRef As Integer) As Integer
        Function DeviceValueEx(dvRef As Integer) As Double
        Function DeviceString(dvRef As Integer) As String
        Function DeviceDateTime(dvRef As Integer) As Date
        Function DeviceLastChangeRef(dvRef As Integer) As Date
        Function DeviceTime(dvRef As Integer) As Integer
        Function DeviceVSP_GetAllStatus(dvRef As Integer) As VSVGPairs.VSPair()
        Function DeviceVSP_GetStatus(dvRef As Integer, value As Double, kind As ePairStatusControl) As String
        Function DeviceVGP_GetGraphic(dvRef As Integer, value As Double) As String
        Function CAPIGetStatus(dvRef As Integer) As CAPI.CAPIStatus
        Function CAPIGetControlEx(dvRef As Integer, singleRangeEntry As Boolean) As CAPI.CAPIControl()
        Function CAPIGetSingleControl(dvRef As Integer, singleRangeEntry As Boolean, label As String, exactCase As Boolean, contains As Boolean) As CAPI.CAPIControl
        Function CAPIGetSingleControlByUse(dvRef As Integer, use As ePairControlUse) As CAPI.CAPIControl
        Function CAPIControlHandler(control As CAPI.CAPIControl) As CAPI.CAPIControlResponse
        Function Event_Info_All() As strEventData()
        Function TriggerEvent(groupAndName As String) As Integer
        Function RunScriptFunc(scriptName As String, entryPoint As String, parameters As Object, wait As Boolean, singleInstance As Boolean) As Object
        Function GetINISetting(section As String, key As String, defaultValue As String, fileName As String) As String
    End Interface

    Public Interface IAppCallbackAPI
    End Interface

    <Serializable>
    Public Class strEventData
        Public GroupName As String
        Public Event_Name As String
    End Class

    Public Enum ePairStatusControl
        Status = 1
        Control = 2
        Both = 3
    End Enum

    Public Enum ePairControlUse
        Not_Specified = 0
        _On = 1
        _Off = 2
        _Dim = 3
    End Enum

    Namespace Enums

        Public Enum eRelationship
            Not_Set = 0
            Indeterminate = 1
            Standalone = 2
            Parent_Root = 3
            Child = 4
        End Enum

        ' The flags that the Misc tab lists and copies, one bit each.
        Public Enum dvMISC
            NO_LOG = 8
            STATUS_ONLY = 16
            HIDDEN = 32
            INCLUDE_POWERFAIL = 128
            SHOW_VALUES = 256
            AUTO_VOICE_COMMAND = 512
            VOICE_COMMAND_CONFIRM = 1024
            MYHS_DEVICE_CHANGE_NOTIFY = 2048
            SET_DOES_NOT_CHANGE_LAST_CHANGE = 4096
            NO_STATUS_TRIGGER = 131072
            NO_GRAPHICS_DISPLAY = 262144
            NO_STATUS_DISPLAY = 524288
            CONTROL_POPUP = 1048576
        End Enum

    End Namespace

    Namespace CAPI

        <Serializable>
        Public Class CAPIStatus
            Public Status As String
            Public Value As Double
        End Class

        <Serializable>
        Public Class CAPIRange
            Public RangeStart As Double
            Public RangeEnd As Double
            Public RangeStatusDecimals As Integer
            Public RangeStatusPrefix As String = ""
            Public RangeStatusSuffix As String = ""
        End Class

        <Serializable>
        Public Class CAPIControl
            Public Ref As Integer
            Public Label As String
            Public ControlType As String
            Public ControlUse As ePairControlUse
            Public ControlValue As Double
            Public Range As CAPIRange
        End Class

        Public Enum CAPIControlResponse
            All_Success = 1
            All_Failed = 2
        End Enum

    End Namespace

    Namespace DeviceTypeInfo_m

        <Serializable>
        Public Class DeviceTypeInfo
            Public Device_API_Description As String
            Public Device_Type_Description As String
            Public Device_SubType_Description As String
        End Class

    End Namespace

    Namespace PlugExtraData

        <Serializable>
        Public Class clsPlugExtraData
            Private ReadOnly Named As New List(Of KeyValuePair(Of String, Object))
            Private ReadOnly UnNamed As New List(Of Object)

            ''' <summary>
            ''' Accepts a key that is already present and keeps both entries, so GetNamed returns
            ''' the first one. In HomeSeer, AddNamed returns False and adds nothing when the key
            ''' already exists.
            ''' </summary>
            Public Sub AddNamed(key As String, value As Object)
                Named.Add(New KeyValuePair(Of String, Object)(key, value))
            End Sub

            Public Sub AddUnNamed(value As Object)
                UnNamed.Add(value)
            End Sub

            Public Function GetNamedKeys() As String()
                Return Named.Select(Function(p) p.Key).ToArray()
            End Function

            Public Function GetNamed(key As String) As Object
                Return Named.FirstOrDefault(Function(p) p.Key = key).Value
            End Function

            Public Function GetAllUnNamed() As Object()
                Return UnNamed.ToArray()
            End Function
        End Class

    End Namespace

    Namespace VSVGPairs

        Public Enum VSVGPairType
            SingleValue = 1
            Range = 2
        End Enum

        <Serializable>
        Public Class VSPair
            Public PairType As VSVGPairType
            Public Value As Double
            Public RangeStart As Double
            Public RangeEnd As Double
        End Class

    End Namespace

End Namespace
