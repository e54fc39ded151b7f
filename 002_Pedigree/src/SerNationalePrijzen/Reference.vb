' Client-side contract and proxy for a SOAP web service. The interface declares each remote
' operation together with the SOAP action it sends. The client class implements that interface by
' forwarding every call unchanged to the channel that ClientBase builds from the endpoint chosen
' in its constructor. The proxy holds no state of its own beyond that channel. Callers pick an
' endpoint when constructing, may then call operations in any order, and must replace a client
' whose channel has faulted.
Imports System.ServiceModel

Namespace SerNationalePrijzen
    
    ''' <summary>
    ''' A client endpoint in the configuration file must use this ConfigurationName as its contract
    ''' attribute. The Namespace must match the service's XML namespace, or the message elements
    ''' will not be recognised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://service.example/webservice/", ConfigurationName:="SerNationalePrijzen.ServiceAanmeldingenSoap")>  _
    Public Interface ServiceAanmeldingenSoap
        
        ''' <summary>
        ''' Each operation serialises its messages with XmlSerializer, and SupportFaults makes SOAP
        ''' faults use it too. ReplyAction "*" accepts any reply action, so only the request Action
        ''' has to match the server exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetVersie", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetVersie() As String
        
        ''' <summary>
        ''' Every parameter travels as a string, so the formatting of year or date values is agreed
        ''' between caller and server, not enforced here. The returned DataTable is rebuilt from the
        ''' XML the server sends.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetUitslag", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetUitslag(ByVal vJaar As String, ByVal vLosplaats As String, ByVal vDatum As String, ByVal vReferentie As String, ByVal vCategorie As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Both arguments are passed to the service verbatim; nothing on this side checks or builds
        ''' the query text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetTable", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetTable(ByVal vBestand As String, ByVal vstrSQL As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetWedstrijden", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetWedstrijden(ByVal vJaar As String, ByVal vNationaalNummer As String, ByVal vLosplaats As String, ByVal vdatum As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetPrijzen", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetPrijzen(ByVal vJaar As String, ByVal vNationaalNummer As String, ByVal vWedstrijd As String, ByVal vCategorie As String) As System.Data.DataTable
        
        ''' <summary>
        ''' vVlucht is a Short here, unlike the String used for the same name in
        ''' GetliefhebbersLokaal and the later operations. Callers holding a string must convert it,
        ''' and values are limited to -32768 through 32767.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetStand", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetStand(ByVal vVlucht As Short, ByVal vLokaal As String, ByVal vCategorie As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Same parameter list as GetStand; only the Action URI sent differs, so the server tells
        ''' the two apart by that alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetAanmeldingen", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetAanmeldingen(ByVal vVlucht As Short, ByVal vLokaal As String, ByVal vCategorie As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetliefhebbersLokaal", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetliefhebbersLokaal(ByVal vVlucht As String, ByVal vLokaal As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Returns one string rather than a table; any structure inside that string is defined by
        ''' the server.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/Getliefhebber", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Getliefhebber(ByVal vNationaal As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetGegevensVlucht", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetGegevensVlucht(ByVal vVlucht As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/GetliefhebberVlucht", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetliefhebberVlucht(ByVal vVlucht As String, ByVal vNationaal As String) As String
        
        ''' <summary>
        ''' The only operation returning Boolean. All seven of its arguments, including the last
        ''' flag-like one, are strings, so the caller must produce whatever text the server expects
        ''' for true or false.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/webservice/SetAanmeldingVlucht", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SetAanmeldingVlucht(ByVal vVlucht As String, ByVal vNationaal As String, ByVal vCategorie As String, ByVal vTijd As String, ByVal vGummi As String, ByVal vDuivin As String, ByVal vTrueAanmelding As String) As Boolean
    End Interface
    
    ''' <summary>
    ''' Inheriting ClientBase supplies channel creation, opening and closing. Callers should Close
    ''' the client when finished, or Abort it after a communication failure, because a faulted
    ''' channel cannot be reused.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceAanmeldingenSoapClient
        Inherits System.ServiceModel.ClientBase(Of Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap)
        Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap
        
        ''' <summary>
        ''' Uses the one client endpoint configured for this contract's ConfigurationName;
        ''' ClientBase throws if there is none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a configured endpoint by its name attribute, which is needed when several
        ''' endpoints serve this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviours from the named endpoint but overrides its address with the
        ''' given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the address is an EndpointAddress, which can also carry
        ''' identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file, because both the binding and the address are supplied in
        ''' code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function GetVersie() As String Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetVersie
            ' The first use of Channel creates and opens the channel if the client is not already
            ' open; later calls reuse it.
            Return MyBase.Channel.GetVersie
        End Function
        
        Public Function GetUitslag(ByVal vJaar As String, ByVal vLosplaats As String, ByVal vDatum As String, ByVal vReferentie As String, ByVal vCategorie As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetUitslag
            ' Each wrapper passes its arguments in the contract's order. Exceptions from the call,
            ' including SOAP faults, propagate to the caller unhandled.
            Return MyBase.Channel.GetUitslag(vJaar, vLosplaats, vDatum, vReferentie, vCategorie)
        End Function
        
        Public Function GetTable(ByVal vBestand As String, ByVal vstrSQL As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetTable
            Return MyBase.Channel.GetTable(vBestand, vstrSQL)
        End Function
        
        Public Function GetWedstrijden(ByVal vJaar As String, ByVal vNationaalNummer As String, ByVal vLosplaats As String, ByVal vdatum As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetWedstrijden
            Return MyBase.Channel.GetWedstrijden(vJaar, vNationaalNummer, vLosplaats, vdatum)
        End Function
        
        Public Function GetPrijzen(ByVal vJaar As String, ByVal vNationaalNummer As String, ByVal vWedstrijd As String, ByVal vCategorie As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetPrijzen
            Return MyBase.Channel.GetPrijzen(vJaar, vNationaalNummer, vWedstrijd, vCategorie)
        End Function
        
        Public Function GetStand(ByVal vVlucht As Short, ByVal vLokaal As String, ByVal vCategorie As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetStand
            Return MyBase.Channel.GetStand(vVlucht, vLokaal, vCategorie)
        End Function
        
        Public Function GetAanmeldingen(ByVal vVlucht As Short, ByVal vLokaal As String, ByVal vCategorie As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetAanmeldingen
            ' Forwards the Short unchanged, so any range conversion happens before this call.
            Return MyBase.Channel.GetAanmeldingen(vVlucht, vLokaal, vCategorie)
        End Function
        
        Public Function GetliefhebbersLokaal(ByVal vVlucht As String, ByVal vLokaal As String) As System.Data.DataTable Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetliefhebbersLokaal
            Return MyBase.Channel.GetliefhebbersLokaal(vVlucht, vLokaal)
        End Function
        
        Public Function Getliefhebber(ByVal vNationaal As String) As String Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.Getliefhebber
            Return MyBase.Channel.Getliefhebber(vNationaal)
        End Function
        
        Public Function GetGegevensVlucht(ByVal vVlucht As String) As String Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetGegevensVlucht
            Return MyBase.Channel.GetGegevensVlucht(vVlucht)
        End Function
        
        Public Function GetliefhebberVlucht(ByVal vVlucht As String, ByVal vNationaal As String) As String Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.GetliefhebberVlucht
            Return MyBase.Channel.GetliefhebberVlucht(vVlucht, vNationaal)
        End Function
        
        Public Function SetAanmeldingVlucht(ByVal vVlucht As String, ByVal vNationaal As String, ByVal vCategorie As String, ByVal vTijd As String, ByVal vGummi As String, ByVal vDuivin As String, ByVal vTrueAanmelding As String) As Boolean Implements Pedigree.SerNationalePrijzen.ServiceAanmeldingenSoap.SetAanmeldingVlucht
            ' Returns the server's Boolean directly. A False result and a thrown fault are
            ' separate outcomes the caller must handle differently.
            Return MyBase.Channel.SetAanmeldingVlucht(vVlucht, vNationaal, vCategorie, vTijd, vGummi, vDuivin, vTrueAanmelding)
        End Function
    End Class
End Namespace
