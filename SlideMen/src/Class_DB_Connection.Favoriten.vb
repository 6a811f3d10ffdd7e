' Sets up the five favourite shortcut buttons on the sixth tab of the main form. The one shared
' method takes the label of an action and a slot index. It picks the target button Tab_6_Button1
' to Tab_6_Button5, copies the icon from the button that already carries that action on one of the
' first five tabs, and writes a short caption. All state lives in the controls of Form1.Mainform,
' which must exist and already hold its icons before the call. Every slot block repeats one
' identical table of label, source button and caption, so a change to that table has to be made in
' each block.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.Array
Imports System.Management


Partial Public Class Class_DB_Connection


    ''' <summary>
    ''' Changes only the Image and Text of one slot button and nothing else about it, so what runs
    ''' on its click is not decided here. TabNummer is zero-based: 0 to 4 pick slots one to five,
    ''' and any other number leaves every button as it was. AuswahlName must equal one of the
    ''' seventeen labels listed in each block. An unknown label, an empty string or Nothing matches
    ''' no Case and likewise changes nothing, with no error raised and no result returned.
    ''' </summary>
    Public Shared Sub Button_Auswahl_Ico_zuweisen(ByVal AuswahlName As String, ByVal TabNummer As Integer)

        'Tab 1 als Startseite
        If TabNummer = 0 Then

            ' The slot blocks are separate If statements rather than ElseIf, but TabNummer can
            ' equal only one of 0 to 4, so at most one block runs per call. Inside each block the
            ' labels are grouped by the tab whose icon they borrow, in the order tab one, tab
            ' three, tab four, tab two, tab five, not by tab number.
            Select Case AuswahlName

                ' Entries for tab one reuse its first three buttons in order, and the caption is
                ' the label with the trailing verb dropped: "Blutzucker hinzufügen" shows as
                ' "Blutzucker".
                Case "Blutzucker hinzufügen"
                    ' Every Case reads Form1.Mainform afresh; if that is Nothing, this first
                    ' access throws NullReferenceException before any button has changed.
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_1_Button1.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Blutzucker"
                Case "Laborwerte hinzufügen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_1_Button2.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Laborwerte"
                Case "Sonstiges hinzufügen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_1_Button3.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Sonstiges"

                ' The four user actions borrow Tab_3_Button1 to Tab_3_Button4, and here the
                ' caption keeps only the verb, so the favourite reads for example "Wechseln" or
                ' "Entfernen" without the word Benutzer.
                Case "Benutzer wechseln"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_3_Button1.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Wechseln"
                Case "Benutzer hinzufügen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_3_Button2.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Hinzufügen"
                Case "Benutzer bearbeiten"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_3_Button3.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Bearbeiten"
                Case "Benutzer entfernen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_3_Button4.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Entfernen"

                ' Appointment, report and mail actions come from the four buttons of tab four;
                ' "E-Mail erstellen" is the one caption that is reworded rather than only cut,
                ' becoming "Mail erstellen".
                Case "Arzttermin hinzufügen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_4_Button1.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Arzttermin"
                Case "Arzttermine anzeigen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_4_Button2.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Arzttermine"
                Case "Arztbericht erstellen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_4_Button3.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Arztbericht"
                Case "E-Mail erstellen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_4_Button4.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Mail erstellen"

                ' Import and export actions map to Tab_2_Button1 to Tab_2_Button4. Three of them
                ' keep the full label as caption; only "Messwerte importieren" is shortened to
                ' "Messwerte".
                Case "Messwerte importieren"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_2_Button1.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Messwerte"
                Case "Datenimport"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_2_Button2.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Datenimport"
                Case "Datenexport"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_2_Button3.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Datenexport"
                Case "CSV Import"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_2_Button4.Image
                    Form1.Mainform.Tab_6_Button1.Text = "CSV Import"

                ' Only two actions come from tab five, its first two buttons, and each caption is
                ' one side of the slash: "Optionen/Einstellungen" gives "Einstellungen",
                ' "BE-Tabelle/Berechnung" gives "BE-Tabelle".
                Case "Optionen/Einstellungen"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_5_Button1.Image
                    Form1.Mainform.Tab_6_Button1.Text = "Einstellungen"
                Case "BE-Tabelle/Berechnung"
                    Form1.Mainform.Tab_6_Button1.Image = Form1.Mainform.Tab_5_Button2.Image
                    Form1.Mainform.Tab_6_Button1.Text = "BE-Tabelle"

            End Select

        End If

        'Tab 2
        If TabNummer = 1 Then

            ' Second slot, index 1: the same seventeen labels, sources and captions as the first
            ' block, written to Tab_6_Button2. The source image is read at call time, so if a
            ' source button holds no image, the slot gets no image either.
            Select Case AuswahlName

                Case "Blutzucker hinzufügen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_1_Button1.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Blutzucker"
                Case "Laborwerte hinzufügen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_1_Button2.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Laborwerte"
                Case "Sonstiges hinzufügen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_1_Button3.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Sonstiges"

                Case "Benutzer wechseln"
                    ' A matched Case overwrites whatever the slot showed before, so giving a slot
                    ' a new action replaces its icon and caption outright; nothing of the earlier
                    ' choice is kept.
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_3_Button1.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Wechseln"
                Case "Benutzer hinzufügen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_3_Button2.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Hinzufügen"
                Case "Benutzer bearbeiten"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_3_Button3.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Bearbeiten"
                Case "Benutzer entfernen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_3_Button4.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Entfernen"

                Case "Arzttermin hinzufügen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_4_Button1.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Arzttermin"
                Case "Arzttermine anzeigen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_4_Button2.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Arzttermine"
                Case "Arztbericht erstellen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_4_Button3.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Arztbericht"
                Case "E-Mail erstellen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_4_Button4.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Mail erstellen"

                Case "Messwerte importieren"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_2_Button1.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Messwerte"
                Case "Datenimport"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_2_Button2.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Datenimport"
                Case "Datenexport"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_2_Button3.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Datenexport"
                Case "CSV Import"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_2_Button4.Image
                    Form1.Mainform.Tab_6_Button2.Text = "CSV Import"

                Case "Optionen/Einstellungen"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_5_Button1.Image
                    Form1.Mainform.Tab_6_Button2.Text = "Einstellungen"
                Case "BE-Tabelle/Berechnung"
                    Form1.Mainform.Tab_6_Button2.Image = Form1.Mainform.Tab_5_Button2.Image
                    Form1.Mainform.Tab_6_Button2.Text = "BE-Tabelle"

            End Select

        End If

        'Tab 3
        If TabNummer = 2 Then

            ' Third slot, index 2. Worked example: TabNummer 2 with "Datenexport" skips the blocks
            ' for 0, 1, 3 and 4, lands on that label's Case here, and sets Tab_6_Button3 to the
            ' icon of Tab_2_Button3 with the caption "Datenexport".
            Select Case AuswahlName

                Case "Blutzucker hinzufügen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_1_Button1.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Blutzucker"
                Case "Laborwerte hinzufügen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_1_Button2.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Laborwerte"
                Case "Sonstiges hinzufügen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_1_Button3.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Sonstiges"

                Case "Benutzer wechseln"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_3_Button1.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Wechseln"
                Case "Benutzer hinzufügen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_3_Button2.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Hinzufügen"
                Case "Benutzer bearbeiten"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_3_Button3.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Bearbeiten"
                Case "Benutzer entfernen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_3_Button4.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Entfernen"

                Case "Arzttermin hinzufügen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_4_Button1.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Arzttermin"
                Case "Arzttermine anzeigen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_4_Button2.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Arzttermine"
                Case "Arztbericht erstellen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_4_Button3.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Arztbericht"
                Case "E-Mail erstellen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_4_Button4.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Mail erstellen"

                Case "Messwerte importieren"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_2_Button1.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Messwerte"
                Case "Datenimport"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_2_Button2.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Datenimport"
                Case "Datenexport"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_2_Button3.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Datenexport"
                Case "CSV Import"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_2_Button4.Image
                    Form1.Mainform.Tab_6_Button3.Text = "CSV Import"

                Case "Optionen/Einstellungen"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_5_Button1.Image
                    Form1.Mainform.Tab_6_Button3.Text = "Einstellungen"
                Case "BE-Tabelle/Berechnung"
                    Form1.Mainform.Tab_6_Button3.Image = Form1.Mainform.Tab_5_Button2.Image
                    Form1.Mainform.Tab_6_Button3.Text = "BE-Tabelle"

            End Select

        End If

        'Tab 4
        If TabNummer = 3 Then

            ' Same mapping as the first slot, but it writes to Tab_6_Button4 for TabNummer 3.
            Select Case AuswahlName

                ' A new action needs its Case in this block and in the four others. A label
                ' missing from one block leaves that slot unchanged when it is chosen, without any
                ' message.
                Case "Blutzucker hinzufügen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_1_Button1.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Blutzucker"
                Case "Laborwerte hinzufügen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_1_Button2.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Laborwerte"
                Case "Sonstiges hinzufügen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_1_Button3.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Sonstiges"

                Case "Benutzer wechseln"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_3_Button1.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Wechseln"
                Case "Benutzer hinzufügen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_3_Button2.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Hinzufügen"
                Case "Benutzer bearbeiten"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_3_Button3.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Bearbeiten"
                Case "Benutzer entfernen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_3_Button4.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Entfernen"

                Case "Arzttermin hinzufügen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_4_Button1.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Arzttermin"
                Case "Arzttermine anzeigen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_4_Button2.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Arzttermine"
                Case "Arztbericht erstellen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_4_Button3.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Arztbericht"
                Case "E-Mail erstellen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_4_Button4.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Mail erstellen"

                ' The source is fixed by position: "CSV Import" always takes the icon of the
                ' fourth button of tab two. Rearranging the buttons on a source tab therefore
                ' changes which icon a favourite gets, with no change needed here.
                Case "Messwerte importieren"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_2_Button1.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Messwerte"
                Case "Datenimport"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_2_Button2.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Datenimport"
                Case "Datenexport"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_2_Button3.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Datenexport"
                Case "CSV Import"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_2_Button4.Image
                    Form1.Mainform.Tab_6_Button4.Text = "CSV Import"

                Case "Optionen/Einstellungen"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_5_Button1.Image
                    Form1.Mainform.Tab_6_Button4.Text = "Einstellungen"
                Case "BE-Tabelle/Berechnung"
                    Form1.Mainform.Tab_6_Button4.Image = Form1.Mainform.Tab_5_Button2.Image
                    Form1.Mainform.Tab_6_Button4.Text = "BE-Tabelle"

            End Select

        End If

        'Tab 5
        If TabNummer = 4 Then

            ' Fifth and last slot, index 4. After this block the method simply ends, so a caller
            ' cannot tell whether the label was matched or the index was in range.
            Select Case AuswahlName

                Case "Blutzucker hinzufügen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_1_Button1.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Blutzucker"
                Case "Laborwerte hinzufügen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_1_Button2.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Laborwerte"
                Case "Sonstiges hinzufügen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_1_Button3.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Sonstiges"

                Case "Benutzer wechseln"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_3_Button1.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Wechseln"
                Case "Benutzer hinzufügen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_3_Button2.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Hinzufügen"
                Case "Benutzer bearbeiten"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_3_Button3.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Bearbeiten"
                Case "Benutzer entfernen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_3_Button4.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Entfernen"

                Case "Arzttermin hinzufügen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_4_Button1.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Arzttermin"
                Case "Arzttermine anzeigen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_4_Button2.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Arzttermine"
                Case "Arztbericht erstellen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_4_Button3.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Arztbericht"
                Case "E-Mail erstellen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_4_Button4.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Mail erstellen"

                ' The method keeps no state of its own and only copies current values. Calling it
                ' twice with the same arguments gives the same result, as long as the source
                ' buttons have not changed in between.
                Case "Messwerte importieren"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_2_Button1.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Messwerte"
                Case "Datenimport"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_2_Button2.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Datenimport"
                Case "Datenexport"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_2_Button3.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Datenexport"
                Case "CSV Import"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_2_Button4.Image
                    Form1.Mainform.Tab_6_Button5.Text = "CSV Import"

                Case "Optionen/Einstellungen"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_5_Button1.Image
                    Form1.Mainform.Tab_6_Button5.Text = "Einstellungen"
                Case "BE-Tabelle/Berechnung"
                    Form1.Mainform.Tab_6_Button5.Image = Form1.Mainform.Tab_5_Button2.Image
                    Form1.Mainform.Tab_6_Button5.Text = "BE-Tabelle"

            End Select

        End If

    End Sub

End Class
