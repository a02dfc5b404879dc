' Sets up the inheritance-tax form when it loads and computes the tax under the 2007 and 2008
' rules. Form1_Load prepares the data folder, the numeric inputs, the tooltips, the help file and
' the registration status, and only then calls neu. Each rechnen routine fills the shared StKl
' table and takes the relationship row from c1b's selected index. After the
' SteuerpflichtigerErwerb call it reads Erwerb and derives the taxable base BGL. Erbschaft then
' supplies the tax twice, in the actual class and in class 1, and the grid share fgE scales the
' difference into Entlastung19a. Any exception ends the routine silently except for fehlertext
' shown in TTs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '############################################################################
    '################################ Registrierung #############################
    '############################################################################
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every step below shares one handler, so a failure anywhere skips all later setup,
        ' including neu(). The only sign of it is fehlertext in TTs.
        Try
            'Anwendungspfad prüfen

            Dim Ordnerinfo As DirectoryInfo
            ' If no file exists at appdatapath, a directory is created there. DirectoryInfo.Create
            ' does nothing when that directory already exists.
            If File.Exists(appdatapath) Then
            Else
                ' The DirectoryInfo object is needed only for this Create call. It is not kept.
                Ordnerinfo = New DirectoryInfo(appdatapath)
                Ordnerinfo.Create()
            End If

            'Zahleneingabe
            Versorgungsbezug.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            ' Every amount field of the first input group gets the same Minus key flag. A new
            ' amount field needs its own line here, or it will behave differently.
            Proz.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            BV1.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            BV2.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            IV1.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            IV2.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            SV1.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            SV2.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            SV3.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS1.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS2.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS3.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS4.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus

            'Schenkung
            BV1a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            ' The gift-case fields (suffix a) get the same key flag as their counterparts above.
            ' BSatz is included although it has no plain counterpart.
            BV2a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            IV1a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            BSatz.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            SV1a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            SV2a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            SV3a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS1a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS2a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS3a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus
            NS4a.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Minus

            ' The window title comes from docname. That value must already be set before the form
            ' loads.
            Me.Text = docname
            ' KeyPreview lets the form see key events before the focused control does. Form-level
            ' key handling elsewhere depends on this.
            KeyPreview = True

            ' Places the window at the top-left corner of the screen on every start.
            Location = New Point(0, 0)
            ' Tooltips are attached before the data is loaded by neu(), so they are present from
            ' the first display.
            tooltip_zeigen()
            ' The help file is looked up next to the executable. If Erbschaftsteuer.chm is missing
            ' there, help requests have no file to open.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Erbschaftsteuer.chm"

            ' Vollversionscheck must run before the status label is set. The branch below reads
            ' Vollversion, and the registered case reads Reg(1) and Reg(2), so both are expected
            ' to be filled by then.
            Vollversionscheck()
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ' Reg(1) and Reg(2) are joined with a space after the fixed prefix. With
                ' registration data present, the label reads "Registriert für" followed by both
                ' parts.
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

            'Daten einlesen
            neu()

        Catch
            ' The exception itself is discarded. Only the shared fehlertext is shown, so the
            ' failing step cannot be told from the message.
            TTs.Text = fehlertext
        End Try
    End Sub


    ''' <summary>
    ''' Attaches the explanatory German help texts to the input controls and group boxes. In each
    ''' text, vbCr separates the lines as they appear in the tooltip.
    ''' </summary>
    Private Sub tooltip_zeigen()
        '###########################################################################################################
        '###################################### Eingabehilfen - Inforadio-Texte #####################################
        '###########################################################################################################

        'Internen Timer zunächst abschalten
        ToolTip1.AutomaticDelay = 0

        ' The amount of time that the tooltip will be displayed for.
        ToolTip1.AutoPopDelay = 32000

        ' The amount of time that the mouse will need to be in one place before the tooltip shows up.
        ToolTip1.InitialDelay = 100

        ' The amount of time it needs to pass before the tooltip will be reshown to a user when the 
        'user moves from one item to another.
        ToolTip1.ReshowDelay = 100

        ' This tooltip sits on GroupBox16 and shows author and contact lines instead of input
        ' help.
        ToolTip1.SetToolTip(Me.GroupBox16, "Autor:" & vbCr & "Dipl.-Kfm. Steuerberater Max Beispiel" & vbCr & "www.steuerrechner.example")

        'Versorgungsbezug
        ToolTip1.SetToolTip(Me.Versorgungsbezug, "In Erbschaftsfällen wird der besondere Versorgungsfreibetrag gem. § 17 um den Kapitalwert steuerfreier Versorgungsbezüge gekürzt." & vbCr & "Versorgungsbezüge erhalten z.B. Beamte oder Angestellte aus der gesetzlichen Rentenversicherung.")

        'Proz
        ToolTip1.SetToolTip(Me.Proz, "Geben Sie in den Eingabefeldern jeweils 100% der Vermögenswerte/Verbindlichkeiten ein." & vbCr & _
                "Der Rechner berücksichtigt Ihren Anteil entsprechend der hier eingegebenen Erbquote.")


        'BV1
        ToolTip1.SetToolTip(Me.BV1, "Zum begünstigten Betriebsvermögen gem. §13a gehören Betriebsvermögen, LuF, sowie Anteile an Kapitalgesellschaften mit einer" & vbCr & _
                 "unmittelbaren Beteiligung von mehr als 25%. Betriebsvermögen und Anteile an Kapitalgesellschaften sind in erster Linie aus Verkäufen unter fremden Dritten" & vbCr & _
                 "abzuleiten, die weniger als 1 Jahr vor dem Besteuerungszeitpunkt zurückliegen. Bei börsennotierten Kapitalgesellschaften ist der Börsenkurs anzusetzen." & vbCr & _
                 "Ansonsten ist der gemeine Wert jeweils durch ein Ertragswertverfahren zu ermitteln." & vbCr & _
                 "Sofern das Verwaltungsvermögen mehr als 50% des Vermögens eines Betriebes beträgt, ist das gesamte Betriebsvermögen dieses Betriebes unter Verwaltungsvermögen einzutragen.")

        'BV2
        ToolTip1.SetToolTip(Me.BV2, "Nicht begünstigtes Verwaltungsvermögen i.S. von §13b (2):Dritten zur Nutzung überlassene Grundstücke, Grundstücksteile," & vbCr & _
                                    "grundstücksgleiche Rechte und Bauten. Anteile an Kapitalgesellschaften wenn die unmittelbare Beteiligung nicht größer als 25% ist, Beteiligungen an" & vbCr & _
                                    "Personengesellschaften und vergleichbaren Gesellschaften im Ausland sowie Anteile an Kapitalgesellschaften, bei denen das" & vbCr & _
                                    "Verwaltungsvermögen mehr als 50% beträgt. Wertpapiere sowie vergleichbare Forderungen, die nicht dem Hauptzweck des Betriebes zuzurechnen sind," & vbCr & _
                                    "Kunstgegenstände etc. sofern der Handel mit diesen Gegenständen nicht der Hauptzweck des Gewerbebetriebes ist." & vbCr & vbCr & _
                                    "Sofern das Verwaltungsvermögen mehr als 50% des Vermögens eines Betriebes beträgt, ist das gesamte Betriebsvermögen dieses Betriebes unter Verwaltungsvermögen einzutragen.")

        'BV1a
        ToolTip1.SetToolTip(Me.BV1a, "Inländisches Betriebsvermögen: Erwerb eines Gewerbebetriebes oder Teilbetriebes, eines Anteils an einer" & vbCr & _
                                     "Gesellschaft i.S. von § 15(1) Nr.2 u. 3 sowie §18(4) EStG, eines Anteils eines persönlich haftenden Gesellschafters einer KGaA." & vbCr & _
                                     "Der Freibetrag nach §13a(1) sowie der Bewertungsabschlag nach §13a(2) werden vom Programm berechnet.")

        'BV2a
        ToolTip1.SetToolTip(Me.BV2a, "Anteile an einer Kapitalgesellschaft im Inland, wenn die unmittelbare Beteiligung des Erblassers/Schenkers mehr als 25% beträgt." & vbCr & _
                                     "Inländisches land- u. forstwirtschaftliches Vermögen.")

        'Freibetrag 13a(1) + Bewertungsabschlag 13a(2)
        ToolTip1.SetToolTip(Me.GroupBox15, "Der Freibetrag gem. §13a(1) beträgt 225.000 Euro und gilt für Betriebsvermögen, land- und forstwirtschaftliches Vermögen" & vbCr & _
                                    "und Anteile an einer inl. Kapitalgesellschaft, an der der Erblasser/Schenker unmittelbar zu mehr als 25% beteiligt war." & vbCr & _
                                    "In Erbfällen: Bei mehreren Erwerbern kann der Freibetrag durch schriftliche Verfügung aufgeteilt werden – ansonsten erfolgt die Aufteilung" & vbCr & _
                                    "gem. Erbquote. Bei Schenkungen: Es gibt nur dann einen Freibetrag, wenn der Schenker dies gegenüber dem Finanzamt unwiderruflich erklärt." & vbCr & _
                                    "Eine Aufteilung bei mehreren Erwerbern: wie bei Erbfällen.")

        ' BSatz carries word for word the same text as GroupBox15. A wording change must be made
        ' in both places.
        ToolTip1.SetToolTip(Me.BSatz, "Der Freibetrag gem. §13a(1) beträgt 225.000 Euro und gilt für Betriebsvermögen, land- und forstwirtschaftliches Vermögen" & vbCr & _
                                    "und Anteile an einer inl. Kapitalgesellschaft, an der der Erblasser/Schenker unmittelbar zu mehr als 25% beteiligt war." & vbCr & _
                                    "In Erbfällen: Bei mehreren Erwerbern kann der Freibetrag durch schriftliche Verfügung aufgeteilt werden – ansonsten erfolgt die Aufteilung" & vbCr & _
                                    "gem. Erbquote. Bei Schenkungen: Es gibt nur dann einen Freibetrag, wenn der Schenker dies gegenüber dem Finanzamt unwiderruflich erklärt." & vbCr & _
                                    "Eine Aufteilung bei mehreren Erwerbern: wie bei Erbfällen.")

        'IV1
        ToolTip1.SetToolTip(Me.IV1, "Zum begünstigten Immobilienvermögen gehören gem. § 13c(3): Grundstücke oder Grundstücksteile, die zu Wohnzwecken vermietet werden und nicht" & vbCr & _
                                    "zum begünstigen Betriebsvermögen gehören. Einzugeben sind 100% des Verkehrswertes. Das Programm nimmt den Bewertungsabschlag von 10% automatisch vor." & vbCr & _
                                    "Bewertung von Grundstücken allgemein:" & vbCr & _
                                    "Vergleichswertverfahren: Wohnungseigentum, Teileigentum, Ein- und Zweifamilienhäuser" & vbCr & _
                                    "Ertragswertverfahren: Mietwohngrundstücke, Geschäftsgrundstücke u. gemischt genutzte Grundstücke ohne übliche Miete" & vbCr & _
                                    "Sachwertverfahren: Wenn es für das Vergleichswertverfahren keinen Vergleichswert gibt, übrige")

        'IV2
        ToolTip1.SetToolTip(Me.IV2, "Alles Immobilienvermögen, das nicht begünstigt ist.")

        ' IV3 gets a multi-paragraph text. A double vbCr leaves an empty line between the three
        ' legal provisions.
        ToolTip1.SetToolTip(Me.IV3, "§ 13 Abs. 1 Nr. 4a ErbStG:" & vbCr & _
                                    "Mit der Erbschaftsteuerreform kann Ehegatten sowie dem eingetragenen Lebenspartner das selbst genutzte Wohneigentum" & vbCr & _
                                    "steuerfrei zugewendet werden. Zudem muss der Erblasser darin bis zum Tod gewohnt haben. Auf den Wert und die Größe" & vbCr & _
                                    "der Immobilie kommt es dabei nicht an." & vbCr & vbCr & _
                                    "§ 13 Abs. 1 Nr. 4b ErbStG:" & vbCr & _
                                    "Die Regelung zur Steuerfreistellung von Wohneigentum entspricht der für die lebzeitige Zuwendung" & vbCr & _
                                    "nach § 13 Abs. 1 Nr. 4a ErbStG. Allerdings muss der überlebende Ehegatte oder Lebenspartner" & vbCr & _
                                    "das Familienheim auch tatsächlich selbst zu eigenen Wohnzwecken nutzten. Gibt er diese Nutzung" & vbCr & _
                                    "innerhalb von zehn Jahren auf (Verkauf, Vermietung oder Verwendung als Zweitwohnsitz), entfällt" & vbCr & _
                                    "die Steuerbefreiung rückwirkend. Dies tritt jedoch dann nicht ein, wenn zwingende Gründe vorliegen. " & vbCr & _
                                    "Falls Witwe oder Witwer in der Zehnjahresfrist versterben oder in ein Pflegeheim wechseln, gilt das als unschädlich." & vbCr & vbCr & _
                                    "§ 13 Abs. 1 Nr. 4c ErbStG:" & vbCr & _
                                    "Es kommt erstmals zu einer Steuerfreistellung im Erbfall für Kinder und Enkel, wenn deren Eltern bereits verstorben sind. Diesen kann ebenfalls unter" & vbCr & _
                                    "den gleichen Voraussetzungen wie bei Ehegatten das selbst genutzte Wohneigentum steuerfrei" & vbCr & _
                                    "zuwendet werden. Allerdings wird die Wohnfläche auf 200 qm begrenzt. Darüber liegende Flächen müssen sie anteilig versteuern.")

        'Sonst.Vermöen Schenkung
        'SV1
        ToolTip1.SetToolTip(Me.SV1, "Wertpapiere, Kapitalforderungen, Geldbestände etc." & vbCr & _
                                    "Die Bewertung erfolgt gem. Bewertungsgesetz.")

        ' SV1a repeats the SV1 text. Keep the pair in step when editing.
        ToolTip1.SetToolTip(Me.SV1a, "Wertpapiere, Kapitalforderungen, Geldbestände etc." & vbCr & _
                                    "Die Bewertung erfolgt gem. Bewertungsgesetz.")
        'SV2
        ToolTip1.SetToolTip(Me.SV2, "Geben Sie die Werte zu 100% ein. Freibeträge werden vom Programm automatisch berücksichtigt.")
        ' SV2, SV3, SV2a and SV3a share one sentence. Each control gets its own copy of the
        ' string.
        ToolTip1.SetToolTip(Me.SV3, "Geben Sie die Werte zu 100% ein. Freibeträge werden vom Programm automatisch berücksichtigt.")
        ' Gift-case copy of the SV2 text. It must be kept identical to the others when edited.
        ToolTip1.SetToolTip(Me.SV2a, "Geben Sie die Werte zu 100% ein. Freibeträge werden vom Programm automatisch berücksichtigt.")
        ' Gift-case copy of the SV3 text. It must be kept identical to the others when edited.
        ToolTip1.SetToolTip(Me.SV3a, "Geben Sie die Werte zu 100% ein. Freibeträge werden vom Programm automatisch berücksichtigt.")

        'NS1
        ToolTip1.SetToolTip(Me.NS1, "Schulden im Zusammenhang mit dem Betriebsvermögen sind zu 100% einzugeben." & vbCr & _
                                    "Es handelt sich um die Schulden, die nicht schon beim Betriebsvermögen selbst berücksichtigt worden sind: So z.B. Gleichstellungsgelder, zu deren Zahlung sich ein Betriebsnachfolger verpflichtet." & vbCr & _
                                    "Der abzugsfähige Betrag wird vom Programm errechnet." & vbCr & _
                                    "Er entspricht dem Quotienten aus dem Ansatz des Betriebsvermögens nach Anwendung des §13a zum Wert des Betriebsvermögens vor" & vbCr & _
                                    "Anwendung des §13a. Im Falle einer Schenkung sind die Eingabefelder hier gesperrt. Die Schulden sind in diesem Fall direkt bei der Eingabe der Bemessungsgrundlage zu berücksichtigen.")

        ' NS1a repeats the NS1 text exactly. Keep both in step when editing.
        ToolTip1.SetToolTip(Me.NS1a, "Schulden im Zusammenhang mit dem Betriebsvermögen sind zu 100% einzugeben." & vbCr & _
                                    "Es handelt sich um die Schulden, die nicht schon beim Betriebsvermögen selbst berücksichtigt worden sind: So z.B. Gleichstellungsgelder, zu deren Zahlung sich ein Betriebsnachfolger verpflichtet." & vbCr & _
                                    "Der abzugsfähige Betrag wird vom Programm errechnet." & vbCr & _
                                    "Er entspricht dem Quotienten aus dem Ansatz des Betriebsvermögens nach Anwendung des §13a zum Wert des Betriebsvermögens vor" & vbCr & _
                                    "Anwendung des §13a. Im Falle einer Schenkung sind die Eingabefelder hier gesperrt. Die Schulden sind in diesem Fall direkt bei der Eingabe der Bemessungsgrundlage zu berücksichtigen.")
        'NS2
        ToolTip1.SetToolTip(Me.NS2a, "Schulden im Zusammenhang mit Anteilen an Kapitalgesellschaften sowie land- und forstwirtschaftlichem Vermögen sind zu 100% einzugeben." & vbCr & _
                                    "Der abzugsfähige Betrag wird vom Programm errechnet. Er entspricht dem Quotienten aus dem Ansatz des Betriebsvermögens nach Anwendung" & vbCr & _
                                    "des §13a zum Wert des Betriebsvermögens vor Anwendung des §13a. Im Falle einer Schenkung sind die Eingabefelder hier gesperrt. Die Schulden" & vbCr & _
                                    "sind in diesem Fall direkt bei der Eingabe der Bemessungsgrundlage zu berücksichtigen.")

        'NS3
        ToolTip1.SetToolTip(Me.NS3, "Geben Sie hier zu 100% alle Verbindlichkeiten ein, die nicht unter die übrigen 3 Positionen fallen und die nicht im Zusammenhang" & vbCr & _
                                    "mit Vermögen stehen, daß – ohne Berücksichtigung von Freibeträgen -  von der Steuer befreit ist. Im Falle einer Schenkung sind" & vbCr & _
                                    "die Eingabefelder hier gesperrt. Die Schulden sind in diesem Fall direkt bei der Eingabe der Bemessungsgrundlage zu berücksichtigen :" & vbCr & _
                                    "Ggf. unter Beachtung der Grundsätze für eine gemischten Schenkung.")

        ' NS3a repeats the NS3 text exactly. Keep both in step when editing.
        ToolTip1.SetToolTip(Me.NS3a, "Geben Sie hier zu 100% alle Verbindlichkeiten ein, die nicht unter die übrigen 3 Positionen fallen und die nicht im Zusammenhang" & vbCr & _
                                    "mit Vermögen stehen, daß – ohne Berücksichtigung von Freibeträgen -  von der Steuer befreit ist. Im Falle einer Schenkung sind" & vbCr & _
                                    "die Eingabefelder hier gesperrt. Die Schulden sind in diesem Fall direkt bei der Eingabe der Bemessungsgrundlage zu berücksichtigen :" & vbCr & _
                                    "Ggf. unter Beachtung der Grundsätze für eine gemischten Schenkung.")
        'NS4
        ToolTip1.SetToolTip(Me.NS4, "Sofern nicht höhere Erbfallkosten vorliegen, wird automatisch der anteilige Freibetrag (entsprechend der Erbquote) berücksichtigt.")
        ' NS4a gets the same text as NS4.
        ToolTip1.SetToolTip(Me.NS4a, "Sofern nicht höhere Erbfallkosten vorliegen, wird automatisch der anteilige Freibetrag (entsprechend der Erbquote) berücksichtigt.")

        ' The Zugewinnausgleich text covers both the inheritance case and the gift case in one
        ' tooltip. A double vbCr separates the two.
        ToolTip1.SetToolTip(Me.Zugewinnausgleich, "Erbfall: Lebte ein überlebender Ehegatte mit dem Erblasser im gesetzlichen Güterstand der Zugewinngemeinschaft" & vbCr & _
                                    "erhält er einen zusätzlichen Freibetrag, wenn der verstorbene Ehegatte einen höheren Vermögenszuwachs (Zugewinn) erzielte." & vbCr & vbCr & _
                                    "Schenkungsfall:" & vbCr & _
                                    "Leben Ehegatten im gesetzlichen Güterstand der Zugewinngemeinschaft und wird der Güterstand zu Lebzeiten beendet," & vbCr & _
                                    "z.B. durch Scheidung oder Wechsel zu einem anderen Güterstand, bleibt die güterrechtliche Ausgleichsforderung des Ehegatten" & vbCr & _
                                    "mit dem geringeren Zugewinn steuerfrei.")

        ' The text is built once in d1 so that the combo box and its group box show identical
        ' wording.
        Dim d1 As String = "Der Verschonungsabschlag wird nur dann i. H. von 85 % gewährt, wenn die Lohnsumme am Ende des 5-jährigen Betrachtungszeitraums" & vbCr & _
        "nicht unter 400% der Ausgangslohnsumme des Erblassers bzw. Schenkers gesunken ist." & vbCr & _
        "Eine Tariflohnindizierung der Ausgangslohnsumme unterbleibt. Bei Nichteinhalten der Lohnsummengrenze von 400%" & vbCr & _
        "kommt es zu einer anteiligen Kürzung des Verschonungsabschlags." & vbCr & _
        "Statt des Grundmodells kann der Steuerpflichtige zu dem Modell 100 %ige Steuerfreistellung optieren." & vbCr & _
        "Dazu muss er über einen Betrieb verfügen, der zu 90 % und mehr aus begünstigtem Vermögen besteht," & vbCr & _
        "der innerhalb der nächsten 7 Jahre weder veräußert noch aufgegeben noch in sonstiger Weise schädlich übertragen wird" & vbCr & _
        "und bei dem die Ausgangslohnsumme des Erblassers bzw. Schenkers vom Erwerber am Ende des 7-jährigen Betrachtungszeitraums 700% betragen muss."

        ' comboBV1 and GroupBox17 share d1. Hovering either the combo or its frame shows the same
        ' explanation.
        ToolTip1.SetToolTip(Me.comboBV1, d1)
        ' Attaches the same d1 text to the group box around comboBV1.
        ToolTip1.SetToolTip(Me.GroupBox17, d1)

    End Sub

    ''' <summary>
    ''' Computes the 2007-rule tax and the §19a relief, then hands the results to
    ''' Steuerdarstellung2007. The order matters: the table must be filled before it is read, and
    ''' Erwerb must be set before BGL is derived from it.
    ''' </summary>
    Private Sub rechnen2007()
        ' Any failure in the table fill, the Erwerb step, the grid reads or the display ends the
        ' whole calculation. The only visible sign is fehlertext.
        Try
            ' Rebuilds StKl from the current selections on every call, because some rows depend on
            ' c5b, c1b and c2b. Reading StKl before this call would use stale values.
            DatenSteuerklassen2007()
            ' The selected index of c1b is used directly as the StKl row. Row 3 of a selection
            ' maps to StKl(3, …).
            fallindex = c1b.SelectedIndex
            ' Column 1 of the row holds the tax class 1, 2 or 3. This value is later passed to the
            ' tax routine.
            steuerklasse = CInt(StKl(fallindex, 1))
            'Steuerpflichtigen Erwerb berechnen
            SteuerpflichtigerErwerb2007()

            ' Column 2 is the general allowance subtracted from the acquisition. For example, row
            ' 0 gives 307000 under the 2007 table.
            Freibetrag16 = StKl(fallindex, 2)
            ' Column 3 is the second allowance. It is non-zero only for rows 0 and 1 and only in
            ' the cases set in DatenSteuerklassen2007.
            Freibetrag17 = StKl(fallindex, 3)
            ' Tax amounts up to 50 are treated as zero below. The same limit applies to the
            ' actual-class tax and to the class-1 tax.
            Kleinbetragsgrenze = 50

            ' The pension value entered by the user. It reduces the second allowance only in the
            ' case tested next.
            Versbezug = Versorgungsbezug.Value

            ' Only c5b index 0 combined with c1b index 0 or 1 keeps the entered value. Every other
            ' combination zeroes it. VB And and Or evaluate both sides, which is harmless here
            ' because the operands only read properties.
            If c5b.SelectedIndex = 0 And (c1b.SelectedIndex = 0 Or c1b.SelectedIndex = 1) Then
            Else
                ' Outside that case the pension value plays no role in BGL.
                Versbezug = 0
            End If

            ' anrVersorg is the smaller of the pension value and Freibetrag17. The second
            ' allowance can therefore shrink at most to zero, never below.
            If Versbezug <= Freibetrag17 Then
                ' Below the cap, the full pension value is taken. For example, Versbezug 100000
                ' with Freibetrag17 256000 gives anrVersorg 100000.
                anrVersorg = Versbezug
            Else
                ' Above the cap, the pension value is limited to the allowance. For example,
                ' Versbezug 300000 with Freibetrag17 256000 gives anrVersorg 256000, and the
                ' allowance nets to zero.
                anrVersorg = Freibetrag17
            End If

            'BGL nach §19a
            BGL = Erwerb - Freibetrag16 - Freibetrag17 + anrVersorg - Zugewinnausgleich.Value
            ' Fix truncates toward zero to whole hundreds. For example, 123456 becomes 123400, and
            ' -150 becomes -100 before the clamp below.
            BGL = 100 * Fix(BGL / 100)

            ' A negative base from allowances larger than the acquisition is clamped to 0. The tax
            ' routine therefore never receives a negative BGL.
            If BGL <= 0 Then BGL = 0

            ' ErbSteuer and Steuersatz are read afterwards as the results for the actual tax
            ' class.
            Erbschaft.Erbschaftsteuer2007(BGL, steuerklasse, ErbSteuer, Steuersatz)
            ' The small-amount rule is applied before the difference below is formed. For example,
            ' a computed tax of 40 counts as 0.
            If ErbSteuer <= Kleinbetragsgrenze Then ErbSteuer = 0
            'StKL 1 setzen
            Erbschaft.Erbschaftsteuer2007(BGL, 1, Erbsteuer2, Steuersatz2)
            ' A second run with class 1 gives the comparison tax. The gap between the two is the
            ' basis for the §19a relief.
            If Erbsteuer2 <= Kleinbetragsgrenze Then Erbsteuer2 = 0

            '****** Quotient berechnen *****

            If (fgE.Item(10, 5) + fgE.Item(17, 5) + fgE.Item(24, 5)) <= 0 Then
                ' Without a positive total the share is set to 0, so no division by zero occurs
                ' and no relief is granted.
                Quotient = 0
            Else
                ' The share is taken from grid column 5: row 10 over the sum of rows 10, 17 and
                ' 24. For example, 100000 / (100000 + 50000 + 50000) = 0.5.
                Quotient = fgE.Item(10, 5) / (fgE.Item(10, 5) + fgE.Item(17, 5) + fgE.Item(24, 5))
            End If

            ' Under the 2007 rule the class difference is scaled by the share and by 0.88. For
            ' example, 0.5 × (30000 − 10000) × 0.88 = 8800.
            Entlastung19a = Quotient * (ErbSteuer - Erbsteuer2) * (1 - 0.12)


            ' Passes the relief with 0 decimal places to runden before the display step.
            runden(Entlastung19a, 0)

            ' Display runs last, after all shared fields (BGL, ErbSteuer, Entlastung19a and
            ' others) have been set.
            Steuerdarstellung2007()

        Catch
            ' Same reporting as in the load handler. The display step is skipped when an error
            ' occurs.
            TTs.Text = fehlertext
        End Try

    End Sub

    ''' <summary>
    ''' Computes the 2008-rule tax and the §19a relief in the same sequence as rechnen2007. It
    ''' differs in the data routine, in passing Erbdatum to the tax routine, in the grid cells used,
    ''' and in having no 0.88 factor.
    ''' </summary>
    Private Sub rechnen2008()
        ' Any failure anywhere ends the calculation, with fehlertext as the only feedback.
        Try
            ' The 2008 table must be filled before StKl is read. It depends on the current
            ' selections in the same way as the 2007 one.
            DatenSteuerklassen2008()
            ' The c1b index again selects the StKl row.
            fallindex = c1b.SelectedIndex
            ' Column 1 of that row gives the tax class used in the first tax call.
            steuerklasse = CInt(StKl(fallindex, 1))
            'Steuerpflichtigen Erwerb berechnen
            SteuerpflichtigerErwerb2008(2)

            ' Column 2 is the general allowance for the selected row.
            Freibetrag16 = StKl(fallindex, 2)
            ' Column 3 is the second allowance, reduced below by the credited pension value.
            Freibetrag17 = StKl(fallindex, 3)
            ' Same small-amount limit as in the 2007 calculation.
            Kleinbetragsgrenze = 50


            ' The entered pension value, kept only in the case tested next.
            Versbezug = Versorgungsbezug.Value

            ' Unlike 2007, c1b index 15 also keeps the pension value, besides indexes 0 and 1,
            ' when c5b index is 0.
            If c5b.SelectedIndex = 0 And (c1b.SelectedIndex = 0 Or c1b.SelectedIndex = 1 Or c1b.SelectedIndex = 15) Then
            Else
                ' In every other case the pension value is ignored.
                Versbezug = 0
            End If

            ' Caps the credited pension value at the second allowance, as in rechnen2007.
            If Versbezug <= Freibetrag17 Then
                ' Below the cap, the full pension value is credited.
                anrVersorg = Versbezug
            Else
                ' Above the cap, the credit equals the allowance, so the allowance nets to zero.
                anrVersorg = Freibetrag17
            End If

            'BGL nach §19a
            BGL = Erwerb - Freibetrag16 - Freibetrag17 + anrVersorg - Zugewinnausgleich.Value
            ' Truncates to whole hundreds toward zero. For example, 98765 becomes 98700.
            BGL = 100 * Fix(BGL / 100)

            ' A negative base is clamped to zero before the tax call.
            If BGL <= 0 Then BGL = 0

            ' The date from Erbdatum is passed with the base and class. ErbSteuer and Steuersatz
            ' are read afterwards as the results.
            Erbschaft.Erbschaftsteuer2008(Erbdatum.Value, BGL, steuerklasse, ErbSteuer, Steuersatz)

            ' Tax of 50 or less counts as zero.
            If ErbSteuer <= Kleinbetragsgrenze Then ErbSteuer = 0
            'StKL 1 setzen
            Erbschaft.Erbschaftsteuer2008(Erbdatum.Value, BGL, 1, Erbsteuer2, Steuersatz2)


            ' The class-1 comparison tax gets the same small-amount rule, so the difference stays
            ' consistent.
            If Erbsteuer2 <= Kleinbetragsgrenze Then Erbsteuer2 = 0

            '****** Quotient berechnen *****

            If (fgE.Item(9, 2) + fgE.Item(11, 2) + fgE.Item(17, 2) + fgE.Item(24, 2)) <= 0 Then
                ' A non-positive total gives a share of 0 instead of a division by zero.
                Quotient = 0
            Else
                ' The share is taken from grid column 2: row 9 over rows 9, 11, 17 and 24. For
                ' example, 60000 / (60000 + 20000 + 10000 + 10000) = 0.6.
                Quotient = fgE.Item(9, 2) / (fgE.Item(9, 2) + fgE.Item(11, 2) + fgE.Item(17, 2) + fgE.Item(24, 2))
            End If

            ' No reduction factor applies here. For example, 0.6 × (25000 − 15000) = 6000.
            Entlastung19a = Quotient * (ErbSteuer - Erbsteuer2)


            ' Passes the relief with 0 decimal places to runden before display.
            runden(Entlastung19a, 0)

            ' The results are shown only after every shared field has been set. The argument 2
            ' matches the one given to SteuerpflichtigerErwerb2008.
            Steuerdarstellung2008(2)

        Catch
            ' Same error reporting as the other routines. The display step is skipped on failure.
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Fills rows 0 to 17 of StKl with the class in column 1 and the two allowances in columns 2
    ''' and 3. It then adjusts rows 0, 1 and 5 from the current selections. Because every row is
    ''' rewritten on each call, earlier selections leave no trace.
    ''' </summary>
    Private Sub DatenSteuerklassen2007()
        '###########################################################################################################
        '###################################### Daten Steuerklassen ################################################
        '###########################################################################################################

        'StKl(Verwandschaftsverhältnis, Steuerklasse, Freibetrag16, Freibetrag17)

        Try
            ' Rows 0 to 5 start in class 1, rows 6 to 11 in class 2, and rows 12 to 17 in class 3.
            ' Row 5 is changed again at the end.
            StKl(0, 1) = 1
            ' Row 0 has the largest general allowance and, by default, a second allowance of
            ' 256000.
            StKl(0, 2) = 307000
            StKl(0, 3) = 256000

            StKl(1, 1) = 1
            ' Row 1 starts with a second allowance of 0. It is replaced below only when c5b index
            ' is 0 and c1b index is 1.
            StKl(1, 2) = 205000
            StKl(1, 3) = 0

            StKl(2, 1) = 1
            StKl(2, 2) = 51200
            StKl(2, 3) = 0

            StKl(3, 1) = 1
            StKl(3, 2) = 205000
            StKl(3, 3) = 0

            StKl(4, 1) = 1
            StKl(4, 2) = 51200
            StKl(4, 3) = 0

            ' Row 5's class and allowance set here are overwritten at the end in both branches.
            StKl(5, 1) = 1
            StKl(5, 2) = 51200
            StKl(5, 3) = 0

            ' All class-2 rows (6 to 11) share the 10300 allowance and have no second allowance.
            StKl(6, 1) = 2
            StKl(6, 2) = 10300
            StKl(6, 3) = 0

            StKl(7, 1) = 2
            StKl(7, 2) = 10300
            StKl(7, 3) = 0

            StKl(8, 1) = 2
            StKl(8, 2) = 10300
            StKl(8, 3) = 0

            StKl(9, 1) = 2
            StKl(9, 2) = 10300
            StKl(9, 3) = 0

            StKl(10, 1) = 2
            StKl(10, 2) = 10300
            StKl(10, 3) = 0

            StKl(11, 1) = 2
            StKl(11, 2) = 10300
            StKl(11, 3) = 0

            ' All class-3 rows (12 to 17) share the 5200 allowance and have no second allowance.
            StKl(12, 1) = 3
            StKl(12, 2) = 5200
            StKl(12, 3) = 0

            StKl(13, 1) = 3
            StKl(13, 2) = 5200
            StKl(13, 3) = 0

            StKl(14, 1) = 3
            StKl(14, 2) = 5200
            StKl(14, 3) = 0

            StKl(15, 1) = 3
            StKl(15, 2) = 5200
            StKl(15, 3) = 0

            StKl(16, 1) = 3
            StKl(16, 2) = 5200
            StKl(16, 3) = 0

            StKl(17, 1) = 3
            StKl(17, 2) = 5200
            StKl(17, 3) = 0

            ' Row 0 keeps its 256000 second allowance only when c5b index is 0. Otherwise it drops
            ' to 0.
            If c5b.SelectedIndex = 0 Then
                StKl(0, 3) = 256000
            Else
                StKl(0, 3) = 0
            End If

            ' Row 1's second allowance comes from c2b only when c5b index is 0 and c1b index is 1.
            ' With c5b index 0 and another c1b selection, it keeps the 0 set above.
            If c5b.SelectedIndex = 0 Then
                If c1b.SelectedIndex = 1 Then
                    ' c2b index 0 to 5 selects a falling amount from 52000 down to 0. For example,
                    ' index 2 gives 30700. Any other index, including -1 for no selection, matches
                    ' no case and leaves 0.
                    Select Case c2b.SelectedIndex()
                        Case 0
                            StKl(1, 3) = 52000
                        Case 1
                            StKl(1, 3) = 41000
                        Case 2
                            StKl(1, 3) = 30700
                        Case 3
                            StKl(1, 3) = 20500
                        Case 4
                            StKl(1, 3) = 10300
                        Case 5
                            StKl(1, 3) = 0
                    End Select
                End If
            Else
                ' Any other c5b selection forces row 1's second allowance to 0.
                StKl(1, 3) = 0
            End If

            ' Row 5 moves between class 1 with 51200 (c5b index 0) and class 2 with 10300 (any
            ' other index). It is the only row whose class changes.
            If c5b.SelectedIndex = 0 Then
                StKl(5, 1) = 1
                StKl(5, 2) = 51200
            Else
                StKl(5, 1) = 2
                StKl(5, 2) = 10300
            End If

        Catch
            ' A failure leaves StKl partly filled. The calling routine then continues with those
            ' values, because this handler does not rethrow.
            TTs.Text = fehlertext
        End Try

    End Sub


End Class
