' Stand-in for the Microsoft Store's Windows Runtime API (a billing service this machine lacks):
' the members that store.vb calls. It always answers unpaid: no add-on licence is ever active.
Imports System.Collections.Generic
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Threading.Tasks

Namespace Windows.Services.Store

    Public Class StoreContext
        Inherits MarshalByRefObject

        Public Shared Function GetDefault() As StoreContext
            Return CType(New Window_owner(New StoreContext).GetTransparentProxy(), StoreContext)
        End Function

        Public Function GetAppLicenseAsync() As Task(Of StoreAppLicense)
            Return Task.FromResult(New StoreAppLicense)
        End Function
    End Class

    ''' <summary>
    ''' A desktop program ties the store context to its window through a COM interface of the
    ''' context's (IInitializeWithWindow in store.vb). The context is handed out behind this proxy,
    ''' which takes any such interface cast and does nothing for its calls.
    ''' </summary>
    Friend Class Window_owner
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly Target As StoreContext

        Public Sub New(ByVal target As StoreContext)
            MyBase.New(GetType(StoreContext))
            Me.Target = target
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            Dim method_call As IMethodCallMessage = CType(msg, IMethodCallMessage)
            If method_call.MethodBase.DeclaringType.IsInterface Then Return New ReturnMessage(Nothing, Nothing, 0, method_call.LogicalCallContext, method_call)
            Return RemotingServices.ExecuteMessage(Target, method_call)
        End Function
    End Class

    Public Class StoreAppLicense
        Public ReadOnly Property AddOnLicenses As IReadOnlyDictionary(Of String, StoreLicense) = New Dictionary(Of String, StoreLicense)
    End Class

    Public Class StoreLicense
        Public ReadOnly Property IsActive As Boolean
    End Class

End Namespace

Namespace Windows.Storage

    Public Class ApplicationData
        Public Shared ReadOnly Property Current As New ApplicationData
        Public ReadOnly Property LocalSettings As New ApplicationDataContainer
    End Class

    Public Class ApplicationDataContainer
        Public ReadOnly Property Values As New ApplicationDataValues
    End Class

    ' A value not yet written reads as Nothing.
    Public Class ApplicationDataValues
        Private ReadOnly Stored As New Dictionary(Of String, Object)

        Default Public Property Item(ByVal key As String) As Object
            Get
                Dim value As Object = Nothing
                Stored.TryGetValue(key, value)
                Return value
            End Get
            Set(ByVal value As Object)
                Stored(key) = value
            End Set
        End Property
    End Class

End Namespace

Namespace Windows.UI.Popups

    Public Class MessageDialog
        Private ReadOnly Content As String
        Private ReadOnly Title As String

        Public Sub New(ByVal content As String, ByVal title As String)
            Me.Content = content
            Me.Title = title
        End Sub

        Public Function ShowAsync() As Task
            System.Windows.Forms.MessageBox.Show(Content, Title)
            Return Task.CompletedTask
        End Function
    End Class

End Namespace
