' Partial main Windows form that keeps a scheduler device object and a value-selection form as
' fields, plus the container for the form's components.
#Region "Imports"
Imports Scheduler
Imports HSCF.Communication.ScsServices.Client
Imports System.ComponentModel
Imports System.Security.Permissions
Imports HSCF.Communication.Scs.Communication.EndPoints.Tcp
Imports System.Threading
Imports System.Runtime.CompilerServices
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim ChangeToDevice As Scheduler.Classes.DeviceClass
    Dim SelectValueform As frmSelectValue

    ''' <summary>
    ''' Standard Windows Forms container for non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


End Class
