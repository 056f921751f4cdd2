Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.lansavia.www
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getClientCompletedEventHandler(ByVal sender As Object, ByVal e As getClientCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getBalanceSMSCompletedEventHandler(ByVal sender As Object, ByVal e As getBalanceSMSCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub newgetBalanceSMSCompletedEventHandler(ByVal sender As Object, ByVal e As newgetBalanceSMSCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub newGetPendingSMSCompletedEventHandler(ByVal sender As Object, ByVal e As newGetPendingSMSCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub UpdateSMSCreditCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSMSCreditCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportDateWiseCompletedEventHandler(ByVal sender As Object, ByVal e As getReportDateWiseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportDateWise1CompletedEventHandler(ByVal sender As Object, ByVal e As getReportDateWise1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportMobileNumberwiseCompletedEventHandler(ByVal sender As Object, ByVal e As getReportMobileNumberwiseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportMobileNumberwise1CompletedEventHandler(ByVal sender As Object, ByVal e As getReportMobileNumberwise1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportTextwiseCompletedEventHandler(ByVal sender As Object, ByVal e As getReportTextwiseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportTextwise1CompletedEventHandler(ByVal sender As Object, ByVal e As getReportTextwise1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportNameWiseCompletedEventHandler(ByVal sender As Object, ByVal e As getReportNameWiseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getReportNameWise1CompletedEventHandler(ByVal sender As Object, ByVal e As getReportNameWise1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getEventCalanderCompletedEventHandler(ByVal sender As Object, ByVal e As getEventCalanderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getEventMasterCompletedEventHandler(ByVal sender As Object, ByVal e As getEventMasterCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub test11CompletedEventHandler(ByVal sender As Object, ByVal e As test11CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub testSMSCompletedEventHandler(ByVal sender As Object, ByVal e As testSMSCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getDomainDetailCompletedEventHandler(ByVal sender As Object, ByVal e As getDomainDetailCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub getSMSSenderNameCompletedEventHandler(ByVal sender As Object, ByVal e As getSMSSenderNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub setSMSSenderNameCompletedEventHandler(ByVal sender As Object, ByVal e As setSMSSenderNameCompletedEventArgs)
    
End Namespace
