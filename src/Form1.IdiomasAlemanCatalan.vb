' Switches the program's visible wording to another language by overwriting the Text captions of
' controls on this main form and on a series of other objects reached by name, together with the
' tray icon's balloon strings. idioma2 writes German wording and idioma3 writes Catalan. Each
' method first checks one radio button on the configuracion object and then realigns a row of nine
' picture boxes so that one of them sits higher than the rest. Both methods assign the same set of
' controls, so whichever method ran last decides every caption in that set. Nothing is read back,
' returned or stored here.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the German wording in three stages: it checks the third language radio button,
    ''' repositions the picture boxes, and then rewrites captions block by block. The stages and
    ''' blocks don't depend on each other, with one exception: Label6 copies Label10. So the lines
    ''' can be reordered as long as that copy stays after Label10 is set.
    ''' </summary>
    Public Sub idioma2()
        'CAMBIO DE IDIOMA ------------------------------------------------------------------
        configuracion.RadioButton3.Checked = True
        ' Location is a Point structure, so its Y can't be assigned in place through the property;
        ' each box gets a new Point built from its own X and a fixed Y. For example, a box at
        ' (150, 0) becomes (150, 7) and keeps its horizontal position.
        Dim posi2 As New Point(PictureBox2.Location.X, 7)
        PictureBox2.Location = posi2
        Dim posi3 As New Point(PictureBox3.Location.X, 7)
        PictureBox3.Location = posi3
        ' PictureBox4 alone goes to Y = 0, which leaves it 7 pixels above the other eight boxes.
        ' Because every box is reset on each call, a box that an earlier call raised (idioma3
        ' raises PictureBox5) drops back to 7 here.
        Dim posi4 As New Point(PictureBox4.Location.X, 0)
        PictureBox4.Location = posi4
        Dim posi5 As New Point(PictureBox5.Location.X, 7)
        PictureBox5.Location = posi5
        Dim posi6 As New Point(PictureBox6.Location.X, 7)
        PictureBox6.Location = posi6
        Dim posi7 As New Point(PictureBox7.Location.X, 7)
        PictureBox7.Location = posi7
        Dim posi8 As New Point(PictureBox8.Location.X, 7)
        PictureBox8.Location = posi8
        Dim posi9 As New Point(PictureBox9.Location.X, 7)
        PictureBox9.Location = posi9
        Dim posi10 As New Point(PictureBox10.Location.X, 7)
        PictureBox10.Location = posi10

        ' Only Text properties are written from here on; no size or position is touched, so a
        ' longer caption grows or is cut off according to each control's own AutoSize and layout
        ' settings.
        GroupBox4.Text = "ID"
        GroupBox2.Text = "ID"
        Rb1.Text = "Administrator"
        Rb2.Text = "User"
        ' Toolbar captions are grouped here by topic rather than by the number in each control's
        ' name, so look a control up by name instead of by its position in this list when editing.
        ToolStripLabel1.Text = "Benutzer"
        ToolStripButton2.Text = "New User"
        ToolStripButton3.Text = "Liste der Benutzer"
        ToolStripButton4.Text = "Check-Fußabdruck Besucher"
        ToolStripLabel2.Text = "Abteilungen und Referate"
        ToolStripButton5.Text = "Abteilungen"
        ToolStripButton6.Text = "Abschnitte"
        ToolStripLabel3.Text = "Transfers"
        ' Several toolbar captions repeat a window title set further down, for example
        ' ToolStripButton7 and listfich, ToolStripButton8 and fichemp, and ToolStripButton14 and
        ' Nhorario. These are separate literals, so changing one leaves the other as it was.
        ToolStripButton7.Text = "Liste der Transfers"
        ToolStripButton8.Text = "Liste der abgeschlossenen Transfers"
        ToolStripButton10.Text = "Mitarbeiter arbeiten derzeit"
        ToolStripLabel7.Text = "Database"
        ToolStripButton19.Text = "Datenbank erstellen"
        ToolStripLabel4.Text = "Issues"
        ToolStripButton11.Text = "Art der Incident"
        ToolStripButton12.Text = "Übersicht über die Probleme"
        ToolStripButton13.Text = "Mitarbeiter sind derzeit in-Effekt"
        ToolStripLabel5.Text = "Zeitplan"
        ToolStripButton14.Text = "Neuer Spielplan"
        ToolStripButton15.Text = "Liste der Termine"
        ToolStripButton24.Text = "Über VELTEVIK Retail 2"
        ToolStripButton23.Text = "Hilfe"
        ToolStripButton26.Text = "Registrieren VELTEVIK Retail"
        ' GroupBox3 and the labels after it head the administrator and user code entry fields on
        ' the main form.
        GroupBox3.Text = "Code Administrator und User"
        Label12.Text = "Code Administrator"
        Label11.Text = "User-Code"
        Label10.Text = "Wiederholen"
        ' Label6 takes its caption from Label10 instead of from a literal, so this line must stay
        ' below Label10's assignment. If it were moved above, Label6 would keep the previous
        ' language's word while Label10 showed the new one.
        Label6.Text = Label10.Text
        ' Button4, Button1 and Button2 here belong to the main form. Controls with the same names
        ' inside the With blocks below belong to other objects and are set separately.
        Button4.Text = "Änderungen speichern"
        Button1.Text = "Neuverpflichtungen"
        Button2.Text = "Neuer Effekt"
        GroupBox1.Text = "Überprüfen von Traces"
        Label1.Text = "User-Code"
        Label2.Text = "User Name"

        ' Inside a With block, each leading dot resolves against the block's object, so .Label2
        ' here is altausuario's Label2, not Form1's. Moving a line out of its block without
        ' editing it retargets the line to Form1's control of the same name, or the line no longer
        ' compiles.
        With altausuario
            .Label1b.Text = "Code"
            .Label2.Text = "Name"
            .Label3.Text = "Name"
            .Label4.Text = "Telefon"
            .Label5.Text = "aufgenommen"
            .Label7.Text = "Geburtsjahr"
            .Label8.Text = "Cargo"
            .Label9.Text = "Extra-Information"
            .Label10.Text = "Abteilung"
            .Label11.Text = "Abschnitt"
            .Label12.Text = "Schedule"
            .CheckBox1.Text = "Aktiv"
            .Button1.Text = "Taking Fingerprint"
            .Label13.Text = "Sie können nicht speichern, bis Sie die getroffenen des Arbeitnehmers Spur oder beendet seinen Betrieb haben."
            .Button2.Text = "Benutzer speichern"
            .Button3.Text = "Abbrechen"
            .Button4.Text = "Wählen Sie Bild"
            .Label17.Text = "Karten-Nr"
            ' Label1 and Label1b are two different controls on this object. Label1b takes the code
            ' heading, and Label1 takes the image path heading.
            .Label1.Text = "Image Path"
            .Label14.Text = "(*) = Pflichtfelder"
        End With

        'FICH MAN****************************************************************************************
        With fich_man
            .Label1.Text = "User"
            .Label2.Text = "Current"
            .Label5.Text = "Vom ersten Tag"
            .Label4.Text = "Up Day"
            .Button1.Text = "Profiling"
            .Button2.Text = "Impact"
            .Button6.Text = "Load Transfers"
            .Button3.Text = "Änderungen speichern"
            .Button4.Text = "Löschen Transfers"
            .Button5.Text = "Schließen"
            .Label7.Text = "Transfers und Vorkommnissen Manuals"
        End With
        'LISTA DE USAURIOS********************************************************************
        With listusu
            .Label14.Text = "(*) = Pflichtfelder"
            .Label1.Text = "Code"
            .Label2.Text = "Name"
            .Label3.Text = "Name"
            .Label4.Text = "Telefon"
            .Label5.Text = "aufgenommen"
            .Label7.Text = "Geburtsjahr"
            .Label8.Text = "Cargo"
            .Label9.Text = "Extra-Information"
            .Label10.Text = "Abteilung"
            .Label11.Text = "Abschnitt"
            .Label12.Text = "Schedule"
            .Activo.Text = "Aktiv"
            .Button4.Text = "Wählen Sie Bild"
            .Label17.Text = "Karten-Nr"
            .Label16.Text = "Image Path"
            ' modi and guar are this object's edit and save controls. Their captions are set like
            ' any numbered button's.
            .modi.Text = "Benutzer bearbeiten"
            .guar.Text = "Benutzer speichern"
            .Button1.Text = "Abbrechen"
            .Button5.Text = "Liste exportieren"
            .Button2.Text = "User löschen"
            .Button3.Text = "zerquetschen"

        End With

        'reg inci*******************************************************************
        With listinci
            ' A .Text with no control name after the dot renames the object itself, which for a
            ' form is its title bar caption.
            .Text = "Registrieren Inzidenz"
            .Label1.Text = "Impact"
            .Button1.Text = "OK"
            .Button2.Text = "Abbrechen"

        End With
        'FIN reg inci***************************************************************


        'DEPARTAMENTOS*************************************************************
        With departamentos
            .Text = "Abteilungen"
            ' Note the numbering in the second pair: Label4 takes the code heading and Label3 the
            ' description heading, the reverse of the first pair's order.
            .Label1.Text = "Abteilung Code"
            .Label2.Text = "Beschreibung der Abteilung"
            .Button1.Text = "Hinzufügen"
            .Label4.Text = "Department Code"
            .Label3.Text = "Beschreibung der Abteilung"
            .guardep.Text = "Bearbeiten Abteilung"
            .Button2.Text = "Schließen"


        End With
        'SECCIONES****************************************************************
        With secciones
            .Text = "Abschnitte"
            ' Here the second set of headings runs downward as well: Label6 is the department,
            ' Label5 the code and Label4 the description.
            .Label1.Text = "Abteilung"
            .Label2.Text = "Code Section"
            .Label3.Text = "Entschlüsselung Abschnitt"
            .Button1.Text = "Hinzufügen"
            .Label6.Text = "Abteilung"
            .Label5.Text = "Code Section"
            .Label4.Text = "Abschnitt Beschreibung"
            .guarsec.Text = "Edit Section"
            .Button2.Text = "Schließen"
        End With
        'LISTA FICH************************************************************************************
        With listfich
            .Text = "Liste der Transfers"
            ' listfich and fichemp share their first six captions: the show heading, the from and
            ' to headings, search, export and close.
            .Label1.Text = "Zeige Neuverpflichtungen"
            .Label2.Text = "Von"
            .Label3.Text = "Bis"
            .Button1.Text = "Suchen"
            .Button2.Text = "Exportieren nach Excel"
            .Button5.Text = "Schließen"
            .Button3.Text = "Drucken"

        End With
        'LISTA EMP************************************************************************************
        With fichemp
            .Text = "Liste der abgeschlossenen Transfers"
            .Label1.Text = "Zeige Neuverpflichtungen"
            .Label2.Text = "Von"
            .Label3.Text = "Bis"
            .Button1.Text = "Suchen"
            .Button2.Text = "Exportieren nach Excel"
            ' thoras, tretraso and tanticipo receive only heading text. Any totals shown beside
            ' them are calculated elsewhere, not in this method.
            .thoras.Text = "Gesamtzahl der geleisteten Arbeitsstunden:"
            .tretraso.Text = "Total hours Stunden verloren"
            .tanticipo.Text = "Total Stunden zugegeben, um Termine:"

            .Button5.Text = "Schließen"
            .Button3.Text = "Drucken"
            .Label4.Text = "Betrag Normalarbeitszeit"
            .Label8.Text = "Anzahl Überstunden"

        End With
        'LISTA FICH TOTAL*************************************************************
        With fichtotal
            ' fichtotal's title uses the same literal as ToolStripButton9 further down, in both
            ' language methods.
            .Text = "Liste der Überweisungen"
            .Label2.Text = "Von"
            .Label3.Text = "Bis"
            .Button1.Text = "Suchen"
            .Button2.Text = "Exportieren nach Excel"
            .Button5.Text = "Schließen"
            .Button3.Text = "Drucken"
        End With

        'EMPLEADOS ACTUALMENTEEEEEEE*****************************************************
        With empleact
            ' Both headings and both buttons of empleact are written by idioma2 and by idioma3, so
            ' this block's final text depends only on which method ran last.
            .Label1.Text = "Empleados Trabajando Actualemente"
            .Label2.Text = "Empleados Ausentes Actualmente"
            .Button1.Text = "Actualizar"
            .Button2.Text = "Cerrar"
        End With

        'BBDD*****************************************************************************
        With CrearBD
            ' The CrearBD title repeats ToolStripButton19's caption, which is set above from its
            ' own literal.
            .Text = "Datenbank erstellen"
            .Label1.Text = "Server"
            .Button1.Text = "Create DB"
        End With

        'Tipo de incidencia***************************************************************
        With tipoinici
            .Text = "Welche Auswirkungen"
            .Label1.Text = "Typ Number"
            .Label2.Text = "Beschreibung"
            .Button1.Text = "Speichern"
            .Button2.Text = "Abbrechen"
        End With

        'Listado incidencias************************************************************
        With Listadoinci
            ' Listadoinci carries a single total heading, thoras, whereas fichemp above carries
            ' three.
            .Text = "Liste der Probleme"
            .Label1.Text = "Zeige Incidents"
            .Label2.Text = "Von"
            .Label3.Text = "Bis"
            .Button1.Text = "Suchen"
            .Button2.Text = "Exportieren nach Excel"
            .thoras.Text = "Total Stunden auf Incident"
            .Button5.Text = "Schließen"
            .Button3.Text = "Drucken"
        End With

        'Empleado incidencia*************************************************************
        With empleinci
            .Text = "Mitarbeiter derzeit gültigen"
            .Label1.Text = "Employee - Effekt"
            .Button1.Text = "Update"
            .Button2.Text = "Schließen"
        End With

        'Nuevo horario************************************************************************
        With Nhorario
            .Text = "Neuer Spielplan"
            ' Label1 heads the schedule number. Label2 through Label8 head the weekdays starting
            ' with Monday. The entry and exit headings are numbered out of sequence: Label12 is
            ' the second entry and Label11 the second exit.
            .Label1.Text = "Nein Stunden"
            .Label2.Text = "Montag"
            .Label3.Text = "Dienstag"
            .Label4.Text = "Mittwoch"
            .Label5.Text = "Donnerstag"
            .Label6.Text = "Freitag"
            .Label7.Text = "Samstag"
            .Label8.Text = "Domingo"
            .Label9.Text = "Erster Eintrag"
            .Label10.Text = "First Out"
            .Label12.Text = "zweite Eintrag"
            .Label11.Text = "Zweite Start"
            .Label13.Text = "Business Day"
            .Button1.Text = "Speichern"
            .Button2.Text = "Abbrechen"
        End With

        'Lista de Horarios*******************************************************************
        With listhorarios
            ' listhorarios reuses Nhorario's label numbers for the weekdays and the entry and exit
            ' times. The number heading is Label13 here instead of Label1, and the working day
            ' heading is Label14 instead of Label13.
            .Text = "Liste der Termine"
            .Label13.Text = "Anlage Nr."
            .Label2.Text = "Montag"
            .Label3.Text = "Dienstag"
            .Label4.Text = "Mittwoch"
            .Label5.Text = "Donnerstag"
            .Label6.Text = "Freitag"
            .Label7.Text = "Samstag"
            .Label8.Text = "Domingo"
            .Label9.Text = "Erster Eintrag"
            .Label10.Text = "First Out"
            .Label12.Text = "zweite Eintrag"
            .Label11.Text = "Zweite Start"
            .Label14.Text = "Business Day"
            .GroupBox1.Text = "select"
            .Label15.Text = "Wählen Sie Time"
            .Button5.Text = "Weiter"
            .GroupBox2.Text = "Zeitplan"
            .Button2.Text = "Änderungen speichern"
            .Button4.Text = "Zurück"
            .Button3.Text = "Abbrechen"

        End With

        'ACERCA DE******************************************************************************
        With acercade
            .Label1.Text = "Velnenix Retail Presence Control"
            .Label8.Text = "Serial No VELTEVIK Einzelhandel:"
            .Label6.Text = "Alle Rechte VelneNix Biometrie © 2010 reserviert"
            .Button1.Text = "Schließen"
        End With

        ' These are the tray menu's item captions; they are ToolStripMenuItem controls of the main
        ' form, not of any object above.
        RestaurarVELTEVIKRetailToolStripMenuItem.Text = "Restore / Verstecken VELTEVIK Retail"
        MarcarFichajeToolStripMenuItem.Text = "Add New Neuverpflichtungen"
        MarcarIncidenciaToolStripMenuItem.Text = "Add New Issue"

        ' BalloonTipText and BalloonTipTitle are shown only when ShowBalloonTip is called, so this
        ' changes what the next balloon says, not a balloon that is already on screen.
        NotifyIcon1.BalloonTipText = "Doppelklick auf das Symbol klicken, um VELTEVIK Retail wiederherstellen"
        NotifyIcon1.BalloonTipTitle = "Retail minimiert VELTEVIK"


        ToolStripButton16.Text = "Konfiguration"
        ToolStripButton20.Text = "Backup"

        ToolStripLabel6.Text = "Konfiguration"

        ' ToolStripButton9 takes the same literal as fichtotal's title set above, so the button
        ' reads the same as the window title set for fichtotal.
        ToolStripButton9.Text = "Liste der Überweisungen"
        ToolStripButton17.Text = "Transfers und Vorfälle Manuals"
        ToolStripButton18.Text = "Drucker Teile"

        ' These main form buttons are rewritten in both language methods, so the last method
        ' called decides their wording.
        Button6.Text = "Mitarbeiter Working"
        Button7.Text = "Mitarbeiter Impact"
        Button5.Text = "Benutzer wechseln"
        Button3.Text = "Login"

        'CONFIGURACION*********************************************************************
        With configuracion
            ' Only RadioButton1 and RadioButton2 are relabelled here. RadioButton3 and
            ' RadioButton4 are the buttons checked at the top of idioma2 and idioma3.
            .CheckBox1.Text = "Identifikation zu ermöglichen Administrator / User"
            .CheckBox2.Text = "Benutze Hamster II"
            .RadioButton1.Text = "Spanisch"
            .RadioButton2.Text = "Englisch"
            .Label8.Text = "Sprache"
            .Button7.Text = "Sprache festlegen"
            .CheckBox4.Text = "Zeige Willkommen-Fenster"
            .CheckBox3.Text = "Timed Fenster"
            .Label7.Text = "Seconds"
            .Button5.Text = "Zeit sparen"
            .Label5.Text = "Gesellschaft"
            .Label3.Text = "Adresse"
            .Label4.Text = "Telefon"
            .Button6.Text = "Änderungen speichern Unternehmen "
            .Button1.Text = "Schließen"
            .Button3.Text = "Änderungen speichern Path "
            .Button4.Text = "Durchsuchen"
            .Label1.Text = "Pfad DB Fußspuren"
            .Label9.Text = "Preis Check Normal"
            .Label12.Text = "Preis Check Extra"
            .Button10.Text = "Änderungen speichern"
            ' The translation feedback group's heading, prompts and submit button are relabelled
            ' together. The method changes their text only; it sends nothing.
            .GroupBox1.Text = "Übersetzungsfehler?"
            .Label13.Text = "Helfen Sie uns, die Übersetzung zu verbessern."
            .Label17.Text = "In was ist der Fehler Fenster?"
            .Label15.Text = "falsche Wort"
            .Label16.Text = "Richtig lyrisch:"
            .Button11.Text = "Submit"
            .Label18.Text = "Fehler beim Senden zu richten: info@biometrics.example"

        End With


        ToolStripButton29.Text = "Anfrage Technische Hilfe"
        ToolStripButton27.Text = "Geben Sie Anzahl der Lizenz"
        ToolStripButton28.Text = "Bericht eines Fehlers"
        ' lgrat is a main form control and is set outside any With block, like the three toolbar
        ' buttons just above it.
        lgrat.Text = "Lizenz Frei"
    End Sub

    ''' <summary>
    ''' Applies the Catalan wording through the same stages as idioma2, except that it checks
    ''' RadioButton4 and raises PictureBox5 instead of PictureBox4. Every control that idioma2
    ''' writes is written again here, so calling either method fully replaces the captions left by
    ''' the other.
    ''' </summary>
    Public Sub idioma3()

        ' If RadioButton3 and RadioButton4 share a container and AutoCheck is on, checking this
        ' button clears the one that idioma2 checked.
        configuracion.RadioButton4.Checked = True

        Dim posi2 As New Point(PictureBox2.Location.X, 7)
        PictureBox2.Location = posi2
        Dim posi3 As New Point(PictureBox3.Location.X, 7)
        PictureBox3.Location = posi3
        ' PictureBox4 is put back to Y = 7 here, which undoes idioma2's raise of that box.
        Dim posi4 As New Point(PictureBox4.Location.X, 7)
        PictureBox4.Location = posi4
        ' PictureBox5 is the raised box in this method. For example, a box at (200, 7) moves to
        ' (200, 0), so it sits 7 pixels above the other eight.
        Dim posi5 As New Point(PictureBox5.Location.X, 0)
        PictureBox5.Location = posi5
        Dim posi6 As New Point(PictureBox6.Location.X, 7)
        PictureBox6.Location = posi6
        Dim posi7 As New Point(PictureBox7.Location.X, 7)
        PictureBox7.Location = posi7
        Dim posi8 As New Point(PictureBox8.Location.X, 7)
        PictureBox8.Location = posi8
        Dim posi9 As New Point(PictureBox9.Location.X, 7)
        PictureBox9.Location = posi9
        Dim posi10 As New Point(PictureBox10.Location.X, 7)
        PictureBox10.Location = posi10

        GroupBox4.Text = "Identificació"
        GroupBox2.Text = "Identificació"
        Rb1.Text = "Administrador"
        Rb2.Text = "Usuari"
        ToolStripLabel1.Text = "Usuaris"
        ToolStripButton2.Text = "Nou Usuari"
        ToolStripButton3.Text = "Llistat d'Usuaris"
        ToolStripButton4.Text = "Comprovar empremta d'Usuaris"
        ToolStripLabel2.Text = "Departaments i Seccions"
        ToolStripButton5.Text = "Departaments"
        ToolStripButton6.Text = "Seccions"
        ToolStripLabel3.Text = "Fitxatges"
        ToolStripButton7.Text = "Llistat de Fitxatges"
        ToolStripButton8.Text = "Llistat de Fitxatges aparellats"
        ToolStripButton10.Text = "Empleats Actualment Treballant"
        ToolStripLabel7.Text = "Base de Dades"
        ToolStripButton19.Text = "Crea base de dades"
        ToolStripLabel4.Text = "Incidències"
        ToolStripButton11.Text = "Tipus d'incidències"
        ToolStripButton12.Text = "Llistat d'Incidències"
        ToolStripButton13.Text = "Empleats en Incidència Actualment"
        ToolStripLabel5.Text = "Horaris"
        ToolStripButton14.Text = "Nou Horari"
        ToolStripButton15.Text = "Llista d'Horaris"
        ToolStripButton24.Text = "Quant a VELTEVIK Retail 2"
        ToolStripButton23.Text = "Ajuda"
        ToolStripButton26.Text = "Registrar VELTEVIK Retail"
        ' The main form buttons and the fingerprint group come before GroupBox3 here, the reverse
        ' of idioma2's order. Either order gives the same result; only the Label6 line has to come
        ' after Label10.
        Button1.Text = "Nou Fitxatge"
        Button2.Text = "Nova Incidència"
        GroupBox1.Text = "Comprovació de Empremtes"
        Label1.Text = "Codi d'usuari"
        Label2.Text = "Nom d'usuari"
        GroupBox3.Text = "Codi de Administrador i usuari"
        Label12.Text = "Codi d'Administrador"
        Label11.Text = "Codi d'usuari"
        Label10.Text = "Repetir"
        ' As in idioma2, Label6 shows Catalan text only because Label10 was assigned on the line
        ' just before this one.
        Label6.Text = Label10.Text
        Button4.Text = "Desar Canvis"



        'Formulari Fichar Manteniment




        'FICH MAN****************************************************************************************

        With fich_man
            .Label1.Text = "Usuari"
            .Label2.Text = "Estat actual"
            .Label5.Text = "Des Dia"
            .Label4.Text = "Fins Dia"
            .Button1.Text = "Fitxar"
            .Button2.Text = "Incidència"
            .Button6.Text = "Carregar Fitxatges"
            .Button3.Text = "Desar Canvis"
            .Button4.Text = "Suprimeix Fitxatge"
            .Button5.Text = "Tancar"
            .Label7.Text = "Fitxatges i Incidències Manuals"
        End With

        ' fich_man is handled before altausuario here, the reverse of idioma2's order. Each block
        ' sets only its own object's controls, so the end state is the same either way.
        With altausuario
            .Label1b.Text = "Codi"
            .Label2.Text = "Nom"
            .Label3.Text = "Cognom"
            .Label4.Text = "Telèfon"
            .Label5.Text = "Data d'alta"
            .Label7.Text = "Any naixement"
            .Label8.Text = "Càrrec"
            .Label9.Text = "Informació Extra"
            .Label10.Text = "Departament"
            .Label11.Text = "Secció"
            .Label12.Text = "Horari"
            .CheckBox1.Text = "Actiu"
            .Button1.Text = "Prendre Petjada Dactilar"
            .Label13.Text = "No es podrà guardar fins a haver pres l'empremta de l'empleat o cancel la seva operació."
            .Button2.Text = "Desa Usuari"
            .Button3.Text = "Cancel"
            .Button4.Text = "Selecciona fitxer"
            .Label17.Text = "Targeta N º"
            .Label1.Text = "Ruta Imatge"
            .Label14.Text = "(*) = Camps obligatoris"
        End With

        '  Formulario Lista de Usaurios


        With listusu
            .Label14.Text = "(*) = Camps obligatoris"
            .Label1.Text = "Codi"
            .Label2.Text = "Nom"
            .Label3.Text = "Cognom"
            .Label4.Text = "Telèfon"
            .Label5.Text = "Data d'alta"
            .Label7.Text = "Any naixement"
            .Label8.Text = "Càrrec"
            .Label9.Text = "Informació Extra"
            .Label10.Text = "Departament"
            .Label11.Text = "Secció"
            .Label12.Text = "Horari"
            .Activo.Text = "Actiu"
            .Button4.Text = "Selecciona fitxer"
            .Label17.Text = "Targeta N º"
            .Label16.Text = "Ruta Imatge"
            .modi.Text = "Modificar Usuari"
            .guar.Text = "Desa Usuari"
            .Button1.Text = "Cancel"
            .Button5.Text = "Exporta llista"
            .Button2.Text = "Esborrar Usuari"
            .Button3.Text = "Prendre Petjada"

        End With




        'reg inci*******************************************************************

        With listinci
            ' Setting .Text directly on listinci renames that window's title bar, as in idioma2.
            .Text = "Registrar Incidència"
            .Label1.Text = "Incidència"
            .Button1.Text = "D'acord"
            .Button2.Text = "Cancel"

        End With

        'FIN reg inci***************************************************************

        'DEPARTAMENTOS*************************************************************
        With departamentos
            .Text = "Department"
            .Label1.Text = "Codi de Departament"
            .Label2.Text = "Descripció de Departament"
            .Button1.Text = "Afegeix"
            ' The same reversed pair as in idioma2 applies here: Label4 holds the code heading and
            ' Label3 the description heading.
            .Label4.Text = "Codi de Departament"
            .Label3.Text = "Descripció de Departament"
            .guardep.Text = "Modificar Departament"
            .Button2.Text = "Tancar"
        End With

        'SECCIONES****************************************************************


        With secciones
            .Text = "Seccions"
            .Label1.Text = "Departament"
            .Label2.Text = "Codi de Seccion"
            .Label3.Text = "Decripcion de Seccion"
            .Button1.Text = "Afegeix"
            .Label6.Text = "Departament"
            .Label5.Text = "Codi de Seccion"
            .Label4.Text = "Descripció de Seccion"
            .guarsec.Text = "Modificar Secció"
            .Button2.Text = "Tancar"
        End With

        'LISTA FICH************************************************************************************
        With listfich
            .Text = "Llistat de Fitxatges"
            .Label1.Text = "Mostra Fitxatges de"
            .Label2.Text = "Des del"
            .Label3.Text = "Fins al"
            .Button1.Text = "Cerca"
            .Button2.Text = "Exportar a Excel"
            .Button5.Text = "Tancar"
            .Button3.Text = "Imprimeix"
        End With

        'LISTA EMP************************************************************************************
        With fichemp
            ' fichemp's title, like listfich's, uses the same literal as its toolbar button above,
            ' so keep the two in step when editing.
            .Text = "Llistat de Fitxatges aparellats"
            .Label1.Text = "Mostra Fitxatges de"
            .Label2.Text = "Des del"
            .Label3.Text = "Fins al"
            .Button1.Text = "Cerca"
            .Button2.Text = "Exportar a Excel"
            .thoras.Text = "Total Hores Treballades:"
            .tretraso.Text = "Total hores perdudes de l'horari:"
            .tanticipo.Text = "Total Hores Afegides a Horari:"

            .Button5.Text = "Tancar"
            .Button3.Text = "Imprimeix"
            .Label4.Text = "Import hores normals"
            .Label8.Text = "Import hores extres"


        End With

        'LISTA FICH TOTAL*************************************************************
        With fichtotal
            .Text = "Llistat de Fitxatges Totals"
            .Label2.Text = "Des del"
            .Label3.Text = "Fins al"
            .Button1.Text = "Cerca"
            .Button2.Text = "Exportar a Excel"
            .Button5.Text = "Tancar"
            .Button3.Text = "Imprimeix"
        End With

        'EMPLEADOS ACTUALMENTEEEEEEE*****************************************************
        With empleact
            .Label1.Text = "Empleats Treballant Actualemente"
            .Label2.Text = "Empleats Absents Actualment"
            .Button1.Text = "Actualitzar"
            .Button2.Text = "Tancar"
        End With

        'BBDD*****************************************************************************
        With CrearBD
            ' The title repeats ToolStripButton19's caption from the main form section above, but
            ' as a separate literal.
            .Text = "Crea base de dades"
            .Label1.Text = "Servidor"
            .Button1.Text = "Crear BD"
        End With

        'Tipo de incidencia***************************************************************
        With tipoinici
            .Text = "Tipus d'Incidència"
            .Label1.Text = "Tipus N º"
            .Label2.Text = "Descripció"
            .Button1.Text = "Guardar"
            .Button2.Text = "Cancel"
        End With

        'Listado incidencias************************************************************
        With Listadoinci
            .Text = "Llistat d'Incidències"
            .Label1.Text = "Mostra Incidències de"
            .Label2.Text = "Des del"
            .Label3.Text = "Fins al"
            .Button1.Text = "Cerca"
            .Button2.Text = "Exportar a Excel"
            .thoras.Text = "Total hores a Incidències"
            .Button5.Text = "Tancar"
            .Button3.Text = "Imprimeix"
        End With

        'Empleado incidencia*************************************************************
        With empleinci
            .Text = "Empleats en Incidència Actualment"
            .Label1.Text = "Empleat - Incidència"
            .Button1.Text = "Actualitzar"
            .Button2.Text = "Tancar"
        End With

        'Nuevo horario************************************************************************
        With Nhorario
            .Text = "Nou Horari"
            ' The weekday headings again run from Monday on Label2 through Sunday on Label8.
            .Label1.Text = "Horari N º"
            .Label2.Text = "dilluns"
            .Label3.Text = "dimarts"
            .Label4.Text = "dimecres"
            .Label5.Text = "dijous"
            .Label6.Text = "divendres"
            .Label7.Text = "dissabte"
            .Label8.Text = "diumenge"
            .Label9.Text = "Primera Entrada"
            .Label10.Text = "Primera Sortida"
            .Label12.Text = "Segona Entrada"
            .Label11.Text = "Segona Sortida"
            .Label13.Text = "Dia Feiner"
            .Button1.Text = "Guardar"
            .Button2.Text = "Cancel"
        End With

        'Lista de Horarios*******************************************************************
        With listhorarios
            .Text = "Llistat de Horaris"
            ' As in idioma2, the schedule number heading sits on Label13 and the working day
            ' heading on Label14.
            .Label13.Text = "Horari N º"
            .Label2.Text = "dilluns"
            .Label3.Text = "dimarts"
            .Label4.Text = "dimecres"
            .Label5.Text = "dijous"
            .Label6.Text = "divendres"
            .Label7.Text = "dissabte"
            .Label8.Text = "diumenge"
            .Label9.Text = "Primera Entrada"
            .Label10.Text = "Primera Sortida"
            .Label12.Text = "Segona Entrada"
            .Label11.Text = "Segona Sortida"
            .Label14.Text = "Dia Feiner"
            .GroupBox1.Text = "Seleccioneu"
            .Label15.Text = "Seleccioneu Horari"
            .Button5.Text = "Següent"
            .GroupBox2.Text = "Informació del Horari"
            .Button2.Text = "Desar Canvis"
            .Button4.Text = "Enrera"
            .Button3.Text = "Cancel"
        End With

        'ACERCA DE******************************************************************************
        With acercade
            .Label1.Text = "Velnenix Control de Presència Retail"
            .Label8.Text = "Nombre de Sèrie VELTEVIK Retail:"
            .Label6.Text = "Tots els drets Registrats per VelneNix Biometria © 2010"
            .Button1.Text = "Tancar"
        End With

        ' The tray menu item captions are set again so that they match the language just applied.
        RestaurarVELTEVIKRetailToolStripMenuItem.Text = "Restaurar / Amaga VELTEVIK Retail"
        MarcarFichajeToolStripMenuItem.Text = "Afegir Nou Fitxatge"
        MarcarIncidenciaToolStripMenuItem.Text = "Afegir Nova Incidència"

        ' These strings apply to the next balloon shown after this call; a balloon already on
        ' screen keeps its old text.
        NotifyIcon1.BalloonTipText = "Feu doble clic a la icona per restaurar VELTEVIK Retail"
        NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail es minimitza"

        ToolStripButton16.Text = "Configuració"
        ToolStripButton20.Text = "Còpia de Seguretat"

        ToolStripLabel6.Text = "Configuració"

        ToolStripButton9.Text = "Llistat de Fitxatges Totals"
        ToolStripButton17.Text = "Fitxatge i incidències Manuals"
        ToolStripButton18.Text = "Impressora de parts"

        Button6.Text = "Empleats Treballant"
        Button7.Text = "Empleats Incidència"
        Button5.Text = "Canviar d'usuari"
        Button3.Text = "Identificar"

        'CONFIGURACION*********************************************************************
        With configuracion
            ' The configuracion block mirrors idioma2's list of controls one for one, so switching
            ' between the two methods replaces every caption on this object that either method
            ' sets.
            .CheckBox1.Text = "Habilita Identificacions Administrador / Usuari"
            .CheckBox2.Text = "Utilitza Hamster II"
            .RadioButton1.Text = "Espanyol"
            .RadioButton2.Text = "Anglès"
            .Label8.Text = "Idioma"
            .Button7.Text = "Establir Idioma"
            .CheckBox4.Text = "Mostra Finestra Benvinguda"
            .CheckBox3.Text = "Temporitzat finestra"
            .Label7.Text = "Segons"
            .Button5.Text = "Memoritzar Temps"
            .Label5.Text = "Empresa"
            .Label3.Text = "Direcció"
            .Label4.Text = "Telèfon"
            .Button6.Text = "Desa Canvis Empresa"
            .Button1.Text = "Tancar"
            .Button3.Text = "Desa Canvis Ruta"
            .Button4.Text = "Examinar"
            .Label1.Text = "Ruta BD empremtes"
            .Label9.Text = "Preu Hora Normal"
            .Label12.Text = "Preu Hora Extra"
            .Button10.Text = "Desar Canvis"
            .GroupBox1.Text = "Error de Traducció?"
            .Label13.Text = "Ajudi'ns a Millorar la Traducció."
            .Label17.Text = "En què finestra es troba l'error?"
            .Label15.Text = "Paraula incorrecta:"
            .Label16.Text = "Traducció correcta:"
            .Button11.Text = "Enviar"
            .Label18.Text = "Si falla l'enviament enviar a: info@biometrics.example"

        End With

        ToolStripButton29.Text = "Demana Assistència Tècnica"
        ToolStripButton27.Text = "Introduir N ª de llicència"
        ToolStripButton28.Text = "Notificar d'un error"
        ' This is the last assignment; nothing else in the method depends on the label's new text.
        lgrat.Text = "Llicència Gratuïta"

    End Sub


    Public Sub idioma4()

    End Sub

    Public Sub idioma5()

    End Sub

    Public Sub idioma6()

    End Sub

    Public Sub idioma7()

    End Sub

    Public Sub idioma8()

    End Sub

    Public Sub idioma9()

    End Sub

End Class
