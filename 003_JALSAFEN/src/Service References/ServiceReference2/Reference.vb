'------------------------------------------------------------------------------
' The client of the vendor's web service (Service1), as a service reference writes it: the
' contract IService1 and Service1Client on BasicHttpBinding. The endpoint is in app.config.
'------------------------------------------------------------------------------
Namespace JALSAFEN.ServiceReference2

    ''' <summary>
    ''' Namespace and ConfigurationName must match the service and the endpoint entry in app.config.
    ''' Each Action and ReplyAction pair is the SOAP action the server dispatches on, so renaming a
    ''' method here does not change its name on the wire.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(Namespace:="http://tempuri.org/", ConfigurationName:="ServiceReference2.IService1")>
    Public Interface IService1

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetAdTable", ReplyAction:="http://tempuri.org/IService1/GetAdTableResponse")>
        Function GetAdTable(ByVal adtype As Integer) As System.Data.DataTable

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetAd", ReplyAction:="http://tempuri.org/IService1/GetAdResponse")>
        Function GetAd(ByVal adtype As Integer) As Byte()

        ''' <summary>
        ''' Module1.Verify_User calls this with the local user name and compares the first returned
        ''' row's pwd with the local one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetUsers_ByUname", ReplyAction:="http://tempuri.org/IService1/GetUsers_ByUnameResponse")>
        Function GetUsers_ByUname(ByVal uname As String) As System.Data.DataTable

        ''' <summary>
        ''' Takes its data as a DataTable and reports success as a Boolean; chang_pwd and Set_share
        ''' follow the same shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Register_User", ReplyAction:="http://tempuri.org/IService1/Register_UserResponse")>
        Function Register_User(ByVal dt As System.Data.DataTable) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/chang_pwd", ReplyAction:="http://tempuri.org/IService1/chang_pwdResponse")>
        Function chang_pwd(ByVal dt As System.Data.DataTable) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetIndustry", ReplyAction:="http://tempuri.org/IService1/GetIndustryResponse")>
        Function GetIndustry(ByVal type As Integer) As System.Data.DataTable

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetlawB", ReplyAction:="http://tempuri.org/IService1/GetlawBResponse")>
        Function GetlawB(ByVal begindate As String, ByVal enddate As String) As System.Data.DataTable

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Getlaw_detail", ReplyAction:="http://tempuri.org/IService1/Getlaw_detailResponse")>
        Function Getlaw_detail(ByVal id As Integer) As System.Data.DataTable

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Set_share", ReplyAction:="http://tempuri.org/IService1/Set_shareResponse")>
        Function Set_share(ByVal dt As System.Data.DataTable) As Boolean
    End Interface

    Partial Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of IService1)
        Implements IService1

        ''' <summary>
        ''' With no endpoint name, ClientBase takes the endpoint for this contract from the
        ''' configuration file.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ' Under Mono a call made on a thread with the Windows Forms synchronization context now and
        ' then waits for a reply that never comes until it times out; the call runs without it.
        Private Function Run(Of T)(ByVal request As System.Func(Of T)) As T
            ' The current context is saved first so it can be put back afterwards; it may be
            ' Nothing, in which case Nothing is restored.
            Dim context = System.Threading.SynchronizationContext.Current
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' The request's own result or exception passes straight through, and the Finally
                ' block restores the caller's context on either path.
                Return request()
            Finally
                System.Threading.SynchronizationContext.SetSynchronizationContext(context)
            End Try
        End Function

        Public Function GetAdTable(ByVal adtype As Integer) As System.Data.DataTable Implements IService1.GetAdTable
            ' Every operation goes through Run with a lambda that captures its arguments;
            ' MyBase.Channel is the proxy ClientBase creates for the contract.
            Return Run(Function() MyBase.Channel.GetAdTable(adtype))
        End Function

        Public Function GetAd(ByVal adtype As Integer) As Byte() Implements IService1.GetAd
            Return Run(Function() MyBase.Channel.GetAd(adtype))
        End Function

        Public Function GetUsers_ByUname(ByVal uname As String) As System.Data.DataTable Implements IService1.GetUsers_ByUname
            ' Part of the sign-in check: the returned table is expected to carry a pwd column.
            Return Run(Function() MyBase.Channel.GetUsers_ByUname(uname))
        End Function

        Public Function Register_User(ByVal dt As System.Data.DataTable) As Boolean Implements IService1.Register_User
            ' Registration and the other table-taking calls send the whole DataTable through the
            ' channel and return the service's flag unchanged.
            Return Run(Function() MyBase.Channel.Register_User(dt))
        End Function

        Public Function chang_pwd(ByVal dt As System.Data.DataTable) As Boolean Implements IService1.chang_pwd
            Return Run(Function() MyBase.Channel.chang_pwd(dt))
        End Function

        Public Function GetIndustry(ByVal type As Integer) As System.Data.DataTable Implements IService1.GetIndustry
            Return Run(Function() MyBase.Channel.GetIndustry(type))
        End Function

        Public Function GetlawB(ByVal begindate As String, ByVal enddate As String) As System.Data.DataTable Implements IService1.GetlawB
            ' The two bounds are passed as text exactly as given, without any date parsing on this
            ' side.
            Return Run(Function() MyBase.Channel.GetlawB(begindate, enddate))
        End Function

        Public Function Getlaw_detail(ByVal id As Integer) As System.Data.DataTable Implements IService1.Getlaw_detail
            Return Run(Function() MyBase.Channel.Getlaw_detail(id))
        End Function

        Public Function Set_share(ByVal dt As System.Data.DataTable) As Boolean Implements IService1.Set_share
            ' Like the other calls, a failure on the wire surfaces as an exception from Run, after
            ' the context has been restored.
            Return Run(Function() MyBase.Channel.Set_share(dt))
        End Function
    End Class
End Namespace
