Option Strict On
Option Explicit On

Namespace it.bralalio.di.airRelevation
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteYearlyPatientDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteYearlyPatientDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doEndRelevationCompletedEventHandler(ByVal sender As Object, ByVal e As doEndRelevationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteSemestralPatientDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteSemestralPatientDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub getCurrentPeriodCompletedEventHandler(ByVal sender As Object, ByVal e As getCurrentPeriodCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub getVersionCompletedEventHandler(ByVal sender As Object, ByVal e As getVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWritePatientsNumberCompletedEventHandler(ByVal sender As Object, ByVal e As doWritePatientsNumberCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteQuarter1PatientDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteQuarter1PatientDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteStartUpPatientDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteStartUpPatientDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub getAuthorizationTokenCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthorizationTokenCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub doWriteQuarter3PatientDataCompletedEventHandler(ByVal sender As Object, ByVal e As doWriteQuarter3PatientDataCompletedEventArgs)
    
End Namespace
