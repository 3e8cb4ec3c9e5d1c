' Stand-in for HomeSeer's Scheduler library: a device as the server hands it out, and the
' enumeration of all devices. Each reader takes the hs argument that the callers pass
' (Nothing included); the data travels with the object, so it is not used.

Imports HomeSeerAPI

Namespace Scheduler.Classes

    <Serializable>
    Public Class DeviceClass
        Public DevRef As Integer
        Public DevName As String = ""
        Public DevLocation As String = ""
        Public DevLocation2 As String = ""
        Public DevAddress As String = ""
        Public DevCode As String = ""
        Public DevInterface As String = ""
        Public DevTypeString As String = ""
        Public DevTypeInfo As New DeviceTypeInfo_m.DeviceTypeInfo
        Public DevRelationship As Enums.eRelationship
        Public DevAssociated As Integer() = {}
        Public DevMisc As Integer
        Public DevStatusSupport As Boolean
        Public DevCanDim As Boolean
        Public DevExtraData As PlugExtraData.clsPlugExtraData

        Public Function Ref(hs As IHSApplication) As Integer
            Return DevRef
        End Function

        Public Function Name(hs As IHSApplication) As String
            Return DevName
        End Function

        Public Function Location(hs As IHSApplication) As String
            Return DevLocation
        End Function

        Public Function Location2(hs As IHSApplication) As String
            Return DevLocation2
        End Function

        Public Function Address(hs As IHSApplication) As String
            Return DevAddress
        End Function

        Public Function Code(hs As IHSApplication) As String
            Return DevCode
        End Function

        Public Function [Interface](hs As IHSApplication) As String
            Return DevInterface
        End Function

        Public Function Device_Type_String(hs As IHSApplication) As String
            Return DevTypeString
        End Function

        Public Function DeviceType_Get(hs As IHSApplication) As DeviceTypeInfo_m.DeviceTypeInfo
            Return DevTypeInfo
        End Function

        Public Function Relationship(hs As IHSApplication) As Enums.eRelationship
            Return DevRelationship
        End Function

        Public Function AssociatedDevices(hs As IHSApplication) As Integer()
            Return DevAssociated
        End Function

        Public Function MISC_Check(hs As IHSApplication, flag As Enums.dvMISC) As Boolean
            Return (DevMisc And flag) <> 0
        End Function

        Public Function Status_Support(hs As IHSApplication) As Boolean
            Return DevStatusSupport
        End Function

        Public Function Can_Dim(hs As IHSApplication) As Boolean
            Return DevCanDim
        End Function

        Public Function PlugExtraData_Get(hs As IHSApplication) As PlugExtraData.clsPlugExtraData
            Return DevExtraData
        End Function
    End Class

    <Serializable>
    Public Class clsDeviceEnumeration
        Private ReadOnly Devices As DeviceClass()
        Private Position As Integer

        Public Sub New(devices As IEnumerable(Of DeviceClass))
            Me.Devices = devices.ToArray()
        End Sub

        Public Function GetNext() As DeviceClass
            If Finished Then Return Nothing
            Position += 1
            Return Devices(Position - 1)
        End Function

        Public ReadOnly Property Finished As Boolean
            Get
                Return Position >= Devices.Length
            End Get
        End Property
    End Class

End Namespace
