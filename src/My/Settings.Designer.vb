Option Strict On
Option Explicit On

Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.8.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "Funktion zum automatischen Speichern von My.Settings"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100000")>  _
        Public Property myKapital() As Decimal
            Get
                Return CType(Me("myKapital"),Decimal)
            End Get
            Set
                Me("myKapital") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property myZinssatz() As Decimal
            Get
                Return CType(Me("myZinssatz"),Decimal)
            End Get
            Set
                Me("myZinssatz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property myTilgungsatz() As Decimal
            Get
                Return CType(Me("myTilgungsatz"),Decimal)
            End Get
            Set
                Me("myTilgungsatz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("monatlich")>  _
        Public Property myTilgungsintervall() As String
            Get
                Return CType(Me("myTilgungsintervall"),String)
            End Get
            Set
                Me("myTilgungsintervall") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property mygewünschte_Laufzeit() As Decimal
            Get
                Return CType(Me("mygewünschte_Laufzeit"),Decimal)
            End Get
            Set
                Me("mygewünschte_Laufzeit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Jahre")>  _
        Public Property myLaufzeitintervall() As String
            Get
                Return CType(Me("myLaufzeitintervall"),String)
            End Get
            Set
                Me("myLaufzeitintervall") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property myCheckbox1_Status() As Boolean
            Get
                Return CType(Me("myCheckbox1_Status"),Boolean)
            End Get
            Set
                Me("myCheckbox1_Status") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("410")>  _
        Public Property mySplitter_Distance() As Integer
            Get
                Return CType(Me("mySplitter_Distance"),Integer)
            End Get
            Set
                Me("mySplitter_Distance") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("870, 182")>  _
        Public Property myGridView_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("myGridView_Size"),Global.System.Drawing.Size)
            End Get
            Set
                Me("myGridView_Size") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myRestbetrag() As Decimal
            Get
                Return CType(Me("myRestbetrag"),Decimal)
            End Get
            Set
                Me("myRestbetrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myDisagio() As Decimal
            Get
                Return CType(Me("myDisagio"),Decimal)
            End Get
            Set
                Me("myDisagio") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property myDisagioFinanziert() As Boolean
            Get
                Return CType(Me("myDisagioFinanziert"),Boolean)
            End Get
            Set
                Me("myDisagioFinanziert") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myDisagioBetrag() As Decimal
            Get
                Return CType(Me("myDisagioBetrag"),Decimal)
            End Get
            Set
                Me("myDisagioBetrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myAgio() As Decimal
            Get
                Return CType(Me("myAgio"),Decimal)
            End Get
            Set
                Me("myAgio") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myAgioBetrag() As Decimal
            Get
                Return CType(Me("myAgioBetrag"),Decimal)
            End Get
            Set
                Me("myAgioBetrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myKreditgebühr_Proz() As Long
            Get
                Return CType(Me("myKreditgebühr_Proz"),Long)
            End Get
            Set
                Me("myKreditgebühr_Proz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myKreditgebühr_Betrag() As Decimal
            Get
                Return CType(Me("myKreditgebühr_Betrag"),Decimal)
            End Get
            Set
                Me("myKreditgebühr_Betrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Auf Darlehen aufschlagen")>  _
        Public Property myKreditgebühr_Zahlung() As String
            Get
                Return CType(Me("myKreditgebühr_Zahlung"),String)
            End Get
            Set
                Me("myKreditgebühr_Zahlung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myRestschuldvers_Proz() As Decimal
            Get
                Return CType(Me("myRestschuldvers_Proz"),Decimal)
            End Get
            Set
                Me("myRestschuldvers_Proz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myRestschuldvers_Betrag() As Decimal
            Get
                Return CType(Me("myRestschuldvers_Betrag"),Decimal)
            End Get
            Set
                Me("myRestschuldvers_Betrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Auf Darlehen aufschlagen")>  _
        Public Property myRestschuldvers_Zahlung() As String
            Get
                Return CType(Me("myRestschuldvers_Zahlung"),String)
            End Get
            Set
                Me("myRestschuldvers_Zahlung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property myVollauszahlung_Date() As Date
            Get
                Return CType(Me("myVollauszahlung_Date"),Date)
            End Get
            Set
                Me("myVollauszahlung_Date") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property myTilgungsbeginn() As Date
            Get
                Return CType(Me("myTilgungsbeginn"),Date)
            End Get
            Set
                Me("myTilgungsbeginn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property myTilgungVerrechnungSofort() As Boolean
            Get
                Return CType(Me("myTilgungVerrechnungSofort"),Boolean)
            End Get
            Set
                Me("myTilgungVerrechnungSofort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Annuitätendarlehen")>  _
        Public Property myDarlehensart() As String
            Get
                Return CType(Me("myDarlehensart"),String)
            End Get
            Set
                Me("myDarlehensart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myBRSTZins() As Decimal
            Get
                Return CType(Me("myBRSTZins"),Decimal)
            End Get
            Set
                Me("myBRSTZins") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property myBRSTZins_Datum() As Date
            Get
                Return CType(Me("myBRSTZins_Datum"),Date)
            End Get
            Set
                Me("myBRSTZins_Datum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Zusätzlich zahlen")>  _
        Public Property myBRSTZins_Zahlung() As String
            Get
                Return CType(Me("myBRSTZins_Zahlung"),String)
            End Get
            Set
                Me("myBRSTZins_Zahlung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nur Zinsen")>  _
        Public Property my_Erste_Rate_Zahlung() As String
            Get
                Return CType(Me("my_Erste_Rate_Zahlung"),String)
            End Get
            Set
                Me("my_Erste_Rate_Zahlung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Zusätzlich zahlen")>  _
        Public Property myZinsenbisTilgung_Zahlung() As String
            Get
                Return CType(Me("myZinsenbisTilgung_Zahlung"),String)
            End Get
            Set
                Me("myZinsenbisTilgung_Zahlung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property my_Datei_Speicherpfad() As String
            Get
                Return CType(Me("my_Datei_Speicherpfad"),String)
            End Get
            Set
                Me("my_Datei_Speicherpfad") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property my_zuletzt_verwendet1() As String
            Get
                Return CType(Me("my_zuletzt_verwendet1"),String)
            End Get
            Set
                Me("my_zuletzt_verwendet1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property my_zuletzt_verwendet2() As String
            Get
                Return CType(Me("my_zuletzt_verwendet2"),String)
            End Get
            Set
                Me("my_zuletzt_verwendet2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property my_zuletzt_verwendet3() As String
            Get
                Return CType(Me("my_zuletzt_verwendet3"),String)
            End Get
            Set
                Me("my_zuletzt_verwendet3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property my_zuletzt_verwendet4() As String
            Get
                Return CType(Me("my_zuletzt_verwendet4"),String)
            End Get
            Set
                Me("my_zuletzt_verwendet4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property my_zuletzt_verwendet5() As String
            Get
                Return CType(Me("my_zuletzt_verwendet5"),String)
            End Get
            Set
                Me("my_zuletzt_verwendet5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property myAnzahlAuszahlungen() As UInteger
            Get
                Return CType(Me("myAnzahlAuszahlungen"),UInteger)
            End Get
            Set
                Me("myAnzahlAuszahlungen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property myAuszahlungstag() As Date
            Get
                Return CType(Me("myAuszahlungstag"),Date)
            End Get
            Set
                Me("myAuszahlungstag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property myAuszahlungsbetrag() As Decimal
            Get
                Return CType(Me("myAuszahlungsbetrag"),Decimal)
            End Get
            Set
                Me("myAuszahlungsbetrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property myBRSZ_verzinsen() As Boolean
            Get
                Return CType(Me("myBRSZ_verzinsen"),Boolean)
            End Get
            Set
                Me("myBRSZ_verzinsen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property myZinseszins_berechnen() As Boolean
            Get
                Return CType(Me("myZinseszins_berechnen"),Boolean)
            End Get
            Set
                Me("myZinseszins_berechnen") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.KrEditor_Mini_1_9_5.My.MySettings
            Get
                Return Global.KrEditor_Mini_1_9_5.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
