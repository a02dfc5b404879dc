' Computes a fee for a given base amount from a 47-step table that it writes into a C1FlexGrid,
' and extends the last step linearly for larger amounts. It also holds shared values for the whole
' program, such as storage paths and status flags. The fee routine returns its result through a
' ByRef argument, so callers read the value after the call. The grid it receives serves both as
' the lookup table and as a visible copy of it. The remaining modules and classes give lazily
' created access to embedded resources and to the settings object, which can save itself when the
' application shuts down.
Imports System.IO
Imports System.Data.OleDb
Partial Module TabelleA
    ''' <summary>
    ''' The grid must have at least 48 rows and 3 columns, because rows 1 to 47 and columns 1 and 2
    ''' are written; row 0 and column 0 are left untouched. Every call rewrites the table, so
    ''' anything earlier put into those cells is overwritten before the lookup.
    ''' </summary>
    Public Sub StGebVTabE1_Neu(ByVal Bemessungsgrundlage#, ByRef Gebühr#, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)
            Dim Faktortemp
            Dim z, i As Integer
            Dim Faktor(3, 3)
            ' Column 1 holds the upper bound of each step and column 2 holds the fee for amounts
            ' up to that bound. The bounds rise strictly, which the first-match search below
            ' relies on.
            TA.Item(1, 1) = 300
            TA.Item(1, 2) = 26
            TA.Item(2, 1) = 600
            TA.Item(2, 2) = 47
            TA.Item(3, 1) = 900
            TA.Item(3, 2) = 68
            TA.Item(4, 1) = 1200
            TA.Item(4, 2) = 89
            TA.Item(5, 1) = 1500
            TA.Item(5, 2) = 110
            TA.Item(6, 1) = 2000
            TA.Item(6, 2) = 140
            TA.Item(7, 1) = 2500
            TA.Item(7, 2) = 169
            TA.Item(8, 1) = 3000
            TA.Item(8, 2) = 198
            TA.Item(9, 1) = 3500
            TA.Item(9, 2) = 228
            TA.Item(10, 1) = 4000
            TA.Item(10, 2) = 257
            TA.Item(11, 1) = 4500
            TA.Item(11, 2) = 287
            TA.Item(12, 1) = 5000
            TA.Item(12, 2) = 316
            TA.Item(13, 1) = 6000
            TA.Item(13, 2) = 355
            TA.Item(14, 1) = 7000
            TA.Item(14, 2) = 394
            TA.Item(15, 1) = 8000
            TA.Item(15, 2) = 433
            TA.Item(16, 1) = 9000
            TA.Item(16, 2) = 471
            TA.Item(17, 1) = 10000
            TA.Item(17, 2) = 510
            TA.Item(18, 1) = 13000
            TA.Item(18, 2) = 552
            TA.Item(19, 1) = 16000
            TA.Item(19, 2) = 594
            TA.Item(20, 1) = 19000
            TA.Item(20, 2) = 636
            TA.Item(21, 1) = 22000
            TA.Item(21, 2) = 678
            TA.Item(22, 1) = 25000
            TA.Item(22, 2) = 720
            TA.Item(23, 1) = 30000
            TA.Item(23, 2) = 796
            TA.Item(24, 1) = 35000
            TA.Item(24, 2) = 872
            TA.Item(25, 1) = 40000
            TA.Item(25, 2) = 947
            TA.Item(26, 1) = 45000
            TA.Item(26, 2) = 1023
            TA.Item(27, 1) = 50000
            TA.Item(27, 2) = 1098
            TA.Item(28, 1) = 65000
            TA.Item(28, 2) = 1179
            TA.Item(29, 1) = 80000
            TA.Item(29, 2) = 1260
            TA.Item(30, 1) = 95000
            TA.Item(30, 2) = 1341
            TA.Item(31, 1) = 110000
            TA.Item(31, 2) = 1422
            TA.Item(32, 1) = 125000
            TA.Item(32, 2) = 1503
            TA.Item(33, 1) = 140000
            TA.Item(33, 2) = 1583
            TA.Item(34, 1) = 155000
            TA.Item(34, 2) = 1664
            TA.Item(35, 1) = 170000
            TA.Item(35, 2) = 1745
            TA.Item(36, 1) = 185000
            TA.Item(36, 2) = 1826
            TA.Item(37, 1) = 200000
            TA.Item(37, 2) = 1907
            TA.Item(38, 1) = 230000
            TA.Item(38, 2) = 2031

            TA.Item(39, 1) = 260000
            TA.Item(39, 2) = 2155
            TA.Item(40, 1) = 290000
            TA.Item(40, 2) = 2279
            TA.Item(41, 1) = 320000
            TA.Item(41, 2) = 2402
            TA.Item(42, 1) = 350000
            TA.Item(42, 2) = 2526
            TA.Item(43, 1) = 380000
            TA.Item(43, 2) = 2650
            TA.Item(44, 1) = 410000
            TA.Item(44, 2) = 2774
            TA.Item(45, 1) = 440000
            TA.Item(45, 2) = 2898
            TA.Item(46, 1) = 470000
            TA.Item(46, 2) = 3022
            TA.Item(47, 1) = 500000
            TA.Item(47, 2) = 3146

            ' Above the last bound, 158 is added for each started block of 50000. The first value
            ' caps the amount that is extended, so larger bases are charged as if they equalled
            ' it. Only the (1, x) entries of this Object array are used.
            Faktor(1, 1) = 9.99999999999E+11
            Faktor(1, 2) = 50000
            Faktor(1, 3) = 158
            ' Finds the first step whose bound is at least the base. A base of 2200 stops at the
            ' 2500 row and yields 169. Any base up to 300, including zero or negative amounts,
            ' yields 26.
            For i = 1 To 47
                If TA.Item(i, 1) >= Bemessungsgrundlage Then
                    Gebühr = TA.Item(i, 2)
                    Exit Sub
                End If
            Next
            If TA.Item(47, 1) = Bemessungsgrundlage Then
                Gebühr = TA.Item(47, 2)
                Exit Sub
            End If
            ' Reached only for bases above 500000, so the fee starts from the top step's 3146.
            Gebühr = TA.Item(47, 2)
            If Bemessungsgrundlage <= Faktor(1, 1) Then
                Faktortemp = Bemessungsgrundlage - TA.Item(47, 1)
                z = 1
            Else
                Faktortemp = Faktor(1, 1) - TA.Item(47, 1)
            End If
            ' Rounds the block count up to a whole number. For a base of 620000, the excess of
            ' 120000 gives 2.4 blocks, which is raised to 3. So 3 × 158 = 474 is added and the fee
            ' becomes 3620.
            Dim Bemtemp = Faktortemp / Faktor(1, 2)
            If Bemtemp <> Fix(Bemtemp) Then
                Bemtemp = Fix(Bemtemp) + 1
            End If
            Dim Geb = Bemtemp * Faktor(1, 3)
            Gebühr = Gebühr + Geb
            If z = 1 Then Exit Sub
        End Sub 'StGebVTabE1_Neu

End Module

Module Module2
    ''' <summary>
    ''' Fields without an initializer start as False, zero, Nothing or DateTime.MinValue until other
    ''' code assigns them.
    ''' </summary>
    Public abbrech As Boolean
    Public existiert As Boolean
    Public mindate As DateTime
    Public maxdate As DateTime
    Public Kopfzeile As String
    Public docname As String
    Public Extra_Headline As String
    Public mistake As Boolean
    Public Dateifehler As Integer
    Public fehlerindex As Integer
    Public Programmname As String = " - Musterverlag"
    ''' <summary>
    ''' Points into the user's roaming application-data folder. The two paths below are built from
    ''' it by appending a backslash and a file name. Module fields are initialised in declaration
    ''' order, so this field must stay above them.
    ''' </summary>
    Public appdatapath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Steuerberatertabellen_Rechner")
    Public Excel_Speicherort As String = appdatapath & "\ExcelExport.xls"
    Public Fußzeile As Object = "www.musterverlag.example"
    Public Fußtext As String = "www.musterverlag.example"
    Public dateiVerwaltung As String = appdatapath & "\VerwAQX"
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    Public Vollversion As Boolean = True
    ''' <summary>
    ''' Eight elements, indices 0 to 7, each Nothing until assigned.
    ''' </summary>
    Public Reg(7) As Object
    Public Vers As Integer = 236
End Module

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Creates the ResourceManager on first use and reuses it afterwards. There is no
                ' lock, so concurrent first calls may each build one, and the last assignment is
                ' kept.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Steuerberatertabellen_2013.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing until a caller sets it.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' A single shared instance wrapped by ApplicationSettingsBase.Synchronized, so property
        ''' access on it is serialized across threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Runs on application shutdown. Settings are written only when the application's
            ' SaveMySettingsOnExit option is on.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   ' Double-checked locking attaches the shutdown handler once. The outer test
                   ' avoids taking the lock on every access. The inner test stops a thread that
                   ' waited on the lock from adding the handler a second time. This block is
                   ' compiled only when _MyType is WindowsForms.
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
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Steuerberatertabellen_2013.My.MySettings
            Get
                ' Every My.Settings access goes through Default, so the first access also
                ' registers the shutdown save handler.
                Return Global.Steuerberatertabellen_2013.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
