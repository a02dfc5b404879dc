' Holds the private working state of a Windows Forms dialog: a tab control and three menu items
' declared WithEvents, plus counters, dates, doubles, strings and many Object-typed values. No
' logic is declared here. Every field is class-level, so any method of the class can read or
' overwrite it, and values persist for the form's lifetime. The imports let the class use grid,
' Excel, PDF and XML serialization types without qualifying them.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.Xml.Serialization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to the control's events through Handles clauses,
    ''' and assigning a new instance to the field moves those handlers over to it.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    Private inhalt As String
    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Private j As Integer


    Private datensatz As Integer

    ''' <summary>
    ''' Date fields start as Date.MinValue, 1 January of year 1, until assigned, so an unset date
    ''' compares as earlier than any real date.
    ''' </summary>
    Private loctoParseExact As Date

    ''' <summary>
    ''' Object fields start as Nothing and can hold a value of any type, so members and operators
    ''' used on them are resolved at run time.
    ''' </summary>
    Private wertalt As Object
    Private comboindexalt As Object
    Private checkindexalt As Object

    ''' <summary>
    ''' These references stay Nothing until a control is assigned, and using a member before that
    ''' throws a NullReferenceException.
    ''' </summary>
    Private tb As TextBox
    Private tk As ComboBox
    Private tc As CheckBox

    Private Abstand As Integer 'Anzahl der Jahre vom 1.Versicherungsbeginn bis 1. Zahlungsbeginn

    Private hi1 As Double
    Private hi2 As Double
    Private hi3 As Double
    Private x As Date
    Private Hidat1 As Date
    Private Hidat2 As Date
    Private dat1 As Date
    Private dat2 As Date
    Private dat3 As Date
    Private dat4 As Date
    Private dat5 As Date
    Private enddatum As Date
    Private dat20 As Date '*** für den Sterbetafel-Pool ***
    Private dat21 As Date '*** für den Sterbetafel-Pool ***
    Private dat22 As Date '*** für den Sterbetafel-Pool ***
    Private dat23 As Date '*** für den Sterbetafel-Pool ***
    Private dat24 As Date '*** für den Sterbetafel-Pool ***

    Private VEndwert As Object

    Private T0 As String
    Private TN As String
    Private Meldung As String
    Private Barwertdatum As String

    Private effzi As Object
    Private Firstdate As Date
    Private sprung As Integer 'count (sprung) = Anzahl der Kalenderjahre zwischen 1.Anlage und 1.Zahlung, zur Ermittlung des Aufzinsungsfaktors
    Private fall As Integer ' für Steuerung der Berechnung des Zinses und Nettobetrages aus dem Eckwert und Anpassungsfaktoren

    Private br As Object
    Private kumZahlungen As Object
    Private EVI As Object
    Private Geszi As Object
    Private Betragneu As Object
    Private anz As Integer ' Anzahl der Zinz-Perioden zw. PatStart und Kostenzahlungsbeginn
    Private tt As Integer

    Private Tagwert As String  'Zum Testen der time value Aufzinsung... Tagesintervalle
    Private Hilfswert As String

    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private beprintingTable As Boolean

    Private Dynstufen As Integer

    Private Zeilen As Integer

    Private kumBarwert As Object
    Private kumbarwert2 As Object
    Private Lauftage As Object
    Private Faktor As Object

    Private Jahre As Object
    Private Fak As Object
    Private Al1 As Object
    Private Al2 As Object

    Private lx2 As Object
    Private SuPx As Object
    Private zi As Object

    Private Bearbeiten As Integer
    Private co1 As Integer

    Private lang As Object
    Private lang2 As Object

    Private Quellverzeichnis As String
    Private Zielverzeichnis As String
    Private datnam As String

    Private Druckfehler As Integer

    Private Leibrentenbetrag As Object
    Private L1 As Object
    Private L2 As Object


    Private Ko1 As Object
    Private Ko2 As Object

    Private it As Integer
    Private TName As String

    Private comb5 As Integer
    Private prompt As String
    Private monatsende As Boolean

    Private reply As Object
    Private Zwert As Object

    Private merk As Integer
    Private abst As Integer

    Private Kuda As String
    Private abbruchdatum As Date

    Private da1 As Date
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private Zielbarwert As Double
End Class
