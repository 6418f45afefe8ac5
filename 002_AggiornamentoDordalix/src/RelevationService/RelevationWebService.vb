Namespace RelevationService
    
    ''' <summary>
    ''' This contract shares its XML namespace with PatientDataWebService but lives in a separate
    ''' .NET namespace, so its fault classes are distinct types. A handler for FaultException(Of
    ''' PatientData.AIRApplicationException) does not catch faults raised here.
    ''' ConfigurationName is what endpoint configuration refers to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://air.di.bralalio.it/", ConfigurationName:="RelevationService.RelevationWebService")>  _
    Public Interface RelevationWebService
        
        ''' <summary>
        ''' ServiceKnownType lets the XmlSerializer write and read quarterRelevation in this
        ''' operation's messages. If an instance of it is passed where a more general type is
        ''' declared, removing the attribute makes serialization throw. The empty Action sends no
        ''' SOAP action value; SupportFaults makes fault details go through XmlSerializer as well.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function doWriteYearlyPatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteYearlyPatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.doWriteYearlyPatientDataResponse
        
        ''' <summary>
        ''' doEndRelevation takes and returns its own wrapper message types, like every operation
        ''' here, so each call sends one request element and blocks until the reply arrives or the
        ''' binding's send timeout expires. FaultException(Of T) derives from FaultException, so a
        ''' caller's Catch blocks for the three typed faults must come before any Catch for plain
        ''' FaultException. VB tries Catch blocks in order, and an earlier untyped handler would
        ''' take the fault before the typed ones are reached.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function doEndRelevation(ByVal request As AggiornamentoDordalix.RelevationService.doEndRelevation) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.doEndRelevationResponse
        
        ''' <summary>
        ''' The order of the FaultContract attributes does not matter. When a fault arrives, the
        ''' client compares the detail element's name and namespace with the declared Names, and the
        ''' match decides which FaultException(Of T) is thrown. A detail whose name matches none of
        ''' AIRApplicationException, IllegalArgumentException or DataValidationException still
        ''' reaches the caller, but only as a plain FaultException. Its Detail is then not available
        ''' as a typed object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function doWriteSemestralPatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteSemestralPatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.doWriteSemestralPatientDataResponse
        
        ''' <summary>
        ''' No FaultContract is declared, so any fault from getVersion is untyped. The known type is
        ''' still listed, so quarterRelevation stays recognised if it appears in this reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function getVersion(ByVal request As AggiornamentoDordalix.RelevationService.getVersion) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.getVersionResponse
        
        ''' <summary>
        ''' Because of XmlSerializerFormat, the request and response classes are written and read by
        ''' XmlSerializer. It handles only public read-write properties and fields, and it needs a
        ''' public parameterless constructor. A member added to doWriteQuarter1PatientData without
        ''' these is left out of the message, or fails when the serializer is built. Every operation
        ''' in this contract sends the same empty Action, so nothing in the action tells them apart.
        ''' Only the request's body element, the XML form of the wrapper, identifies the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function doWriteQuarter1PatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientDataResponse
        
        ''' <summary>
        ''' ReplyAction "*" lets the client accept the reply whatever action header it carries, so
        ''' the reply is paired with this call by the request-reply channel, not by its action. The
        ''' typed fault classes in the handlers must be the RelevationService ones.
        ''' doWriteStartUpPatientData declares the same three faults and known type as the
        ''' quarterly, semestral and yearly writes, so a caller can share one error-handling routine
        ''' among them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function doWriteStartUpPatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteStartUpPatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.doWriteStartUpPatientDataResponse
        
        ''' <summary>
        ''' IllegalArgumentException is not declared for this operation. Such a fault reaches the
        ''' caller as an untyped FaultException, not as FaultException(Of IllegalArgumentException).
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation))>  _
        Function getAuthorizationToken(ByVal request As AggiornamentoDordalix.RelevationService.getAuthorizationToken) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.getAuthorizationTokenResponse
        
        ''' <summary>
        ''' The attributes appear in a different order, but the resulting operation matches the
        ''' other write operations. It has the same serializer, known type and three fault
        ''' contracts.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(AggiornamentoDordalix.RelevationService.quarterRelevation)),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.RelevationService.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteQuarter3PatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientDataResponse
        
    End Interface
    
End Namespace
