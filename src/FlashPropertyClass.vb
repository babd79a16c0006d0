' Wraps a kernel object as a property set. The link, tooltip, rollover and event action come from
' the base class, are read-only here, and are marked Browsable(False), so a property grid does not
' show them. The constructor gives the object to the base class and keeps the managing object.
Imports System.ComponentModel
Imports LMWebCreatorCommon.PathUtilities

Public Class FlashPropertyClass
    Inherits LMWebCreatorKernelRes11.ClassBasePropertiesObject

    Private m_flash As OBJFlash = Nothing
    Public m_ResMan As New Resources.ResourceManager("LMFlash.strings", Me.GetType.Assembly)

    Public Sub New(ByVal objet As LMHypKernelWrp11.CLMObject, ByVal manobjet As KernelManageObject.CLMManageObject)
        MyBase.SetObjectBase(objet)
        ' The CLMManageObject is converted to OBJFlash on assignment, so at run time it must be an
        ' OBJFlash.
        m_flash = manobjet
    End Sub

#Region " Properties "
    <Browsable(False)> Public ReadOnly Property Link() As LMWebCreatorKernelRes11.CLink
        Get
            Return (MyBase.Link)
        End Get
    End Property

    <Browsable(False)> Public ReadOnly Property ToolTip() As String
        Get
            Return (MyBase.ToolTip)
        End Get
    End Property

    <Browsable(False)> Public ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property

    <Browsable(False)> Public ReadOnly Property Event_Action() As String
        Get
            Return MyBase.Event_Action
        End Get
    End Property

#End Region 'Properties


End Class
