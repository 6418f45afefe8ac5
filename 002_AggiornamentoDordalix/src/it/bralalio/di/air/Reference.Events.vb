Option Strict On
Option Explicit On

Namespace it.bralalio.di.air
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteExemptionCodeCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteExemptionCodeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteAnagraficDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteAnagraficDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWritePatientEnrollmentDateCompletedEventHandler(ByVal sender As Object, ByVal e As doWritePatientEnrollmentDateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteComplicationsCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteComplicationsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub getVersionCompletedEventHandler(ByVal sender As Object, ByVal e As getVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteAnamnesticDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteAnamnesticDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWritePatientDisenrollmentDateCompletedEventHandler(ByVal sender As Object, ByVal e As doWritePatientDisenrollmentDateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub getAuthorizationTokenCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthorizationTokenCompletedEventArgs)
    
End Namespace
