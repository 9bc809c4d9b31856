Option Strict On

Imports System.Collections.ObjectModel
Imports System.CodeDom.Compiler

Namespace LightSwitchApplication

    '''<Summary>
    ''' This class gives easy access to the permission names defined in RootNamespace.lsml.
    '''</Summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    <GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>
    Public Module Permissions

        #Region "Permission name constants"

        '''<Summary>
        ''' The permission name corresponding to the "_SecurityAdministration" permission defined in the lsml file, which has the display name "Security Administration".
        '''</Summary>
        Public Const SecurityAdministration As String = "Microsoft.LightSwitch.Security:SecurityAdministration"


        #End Region ' Permission name constants

        #Region "Permission-related members in the application model"

        '''<Summary>
        ''' A list of all the permissions found in RootNamespace.lsml.
        '''</Summary>
        Public ReadOnly Property AllPermissions As ReadOnlyCollection(Of String)
            Get
                ' This list is read from the LightSwitch runtime rather than built from the
                ' constants above. The SecurityAdministration constant uses the
                ' "Microsoft.LightSwitch.Security:" prefix, not the lsml name
                ' "_SecurityAdministration".
                Return Microsoft.LightSwitch.Security.ApplicationPermissions.AllPermissions
            End Get
        End Property

        #End Region ' Permission-related members in the application model

    End Module

End Namespace
