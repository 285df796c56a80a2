' Lets the user register the program. On load, the form shows either an unregistered notice or a
' licensed-to line, chosen by the registred field and the global language flags. When both text
' boxes are long enough, the register button's caption changes to "VALIDATE", which switches the
' button's click handler from showing payment instructions to saving the login and password to
' licenseFile. The form then asks for a restart and disposes itself, so the saved credentials only
' take effect on the next launch.
Imports System.IO
Public Class FormRegister
    ''' <summary>
    ''' Holds whether the full-version text is shown on load; nothing in this class assigns it, so
    ''' it keeps its Boolean default of False unless set elsewhere.
    ''' </summary>
    Private registred As Boolean

    Private Sub FormRegister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim notregistred As Boolean = True
        Dim logintxt As String = ""
        ButtonRegister.BackColor = Color.LightGray

        ' False shows the multi-line restriction notice, and True shows a single licensed-to line
        ' built from licenseUser.
        Select Case registred
            Case False  ' not registred

                ' Each language flag is tested separately, and each branch starts with "=" rather
                ' than "+=". If several flags are True, the last one tested (English) decides the
                ' text; if none is True, logintxt stays empty.
                If French = True Then
                    logintxt = "VOUS UTILISEZ UNE VERSION NON ENREGISTREE DE FENVEREX 2016." & vbCrLf
                    logintxt += "La version enregistrée vous permet d'utiliser la pluspart de vos sample-sets pour créer des orgues." & vbCrLf
                    logintxt += "La version non-enregistrée ne permet pas de voir et sauver l'ODF de ces orgues," & vbCrLf
                    logintxt += "sauf ceux des orgues créés avec les sample-sets FENVEREX ou Ste Anne Moseley." & vbCrLf
                    logintxt += "pour avoir la version complete vous devez vous enregistrer." & vbCrLf
                    logintxt += "Vous recevrez alors un login et un code pour enlever les restrictions." & vbCrLf
                    logintxt += "Utilisateurs enregistrés de Fenverex 2012/2014, vos login et code restent valables, ré-utilisez-les."
                End If
                If Italian = True Then
                    logintxt = "VOI UTILIZZATE UNA VERSIONE NON REGISTRATA DI FENVEREX 2016." & vbCrLf
                    logintxt += "La versione registrata vi permette di utilizzare la magior parte dei vostri sample-sets per creare degli organi." & vbCrLf
                    logintxt += "La versione non registrata non permette di vedere e salvare l'ODF di questi organi," & vbCrLf
                    logintxt += "tranne gli organi creati con il sample-set di FENVEREX o Ste Anne  Moseley." & vbCrLf
                    logintxt += "per avere la versione completa voi dovete registrarlo." & vbCrLf
                    logintxt += "voi riceverete allora un login e un codice per togliere la restrizione." & vbCrLf
                    logintxt += "utenti registrati di Fenverex 2012/2014, il vostro codice e login restano validi, riutilizzarli."
                End If
                If English = True Then
                    logintxt = "YOU ARE USING AN UNREGISTRED VERSION OF FENVEREX 2016." & vbCrLf
                    logintxt += "With the registred version, you can create organs with most of your own sample-sets." & vbCrLf
                    logintxt += "With the unregistred version, you cannot see and save the ODF of these organs." & vbCrLf
                    logintxt += "So you can only create new organs using FENVEREX's and ST-ANNE sample-set." & vbCrLf
                    logintxt += "To get the full version, please REGISTER." & vbCrLf
                    logintxt += "You will receive a login and a password to unlock the limitations of the unregistred version" & vbCrLf
                    logintxt += "Registerd users of Fenverex 2012/2014, your login and code remain available, use it here again."
                End If

                ' Set outside the language tests, so the label is cleared to the empty logintxt
                ' when no language flag is set.
                Label1.Text = logintxt

            ' If no language flag is True here, Label1 keeps whatever text it already had.
            Case True
                If French = True Then Label1.Text = "FENVEREX 2016 VERSION COMPLETE, licenciée à " & licenseUser
                If Italian = True Then Label1.Text = "FENVEREX 2016 VERSIONE COMPLETA, licenziata a " & licenseUser
                If English = True Then Label1.Text = "FENVEREX 2016 FULL VERSION, licensed to " & licenseUser
        End Select
    End Sub

    ''' <summary>
    ''' Closes the form without writing anything, so an existing licenseFile is left untouched.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The button caption doubles as the mode: it starts as "REGISTER" and only the TextChanged
    ''' handlers below turn it into "VALIDATE".
    ''' </summary>
    Private Sub ButtonRegister_Click(sender As Object, e As EventArgs) Handles ButtonRegister.Click
        Dim logintxt As String

        ' Any caption other than exactly "REGISTER" falls to Case Else and saves the credentials.
        Select Case ButtonRegister.Text
            Case "REGISTER"
                If French = True Then
                    logintxt = "Vous pouvez vous enregister seulement avec PAYPAL" & vbCrLf
                    logintxt += "en envoyant 25.00 € vers mon compte Paypal ""payments@example.com""" & vbCrLf
                    logintxt += "Vous recevrez par e-mail un login et un mot de passe, dans un délai maximum de 3 jours." & vbCrLf
                    logintxt += "Remplissez les champs de cette fenetre avec votre login et password" & vbCrLf
                    logintxt += "Pressez ensuite ""VALIDATE"" de nouveau, puis quittez et relancez FENVEREX 2016." & vbCrLf
                    logintxt += "Login et Password resteront valables pour les futures mises à jour, jusqu'à la version 2.9," & vbCrLf
                    logintxt += "sauf si FENVEREX détecte un usage illegal de vos codes strictement personnels." & vbCrLf
                    Label1.Text = logintxt
                End If
                If Italian = True Then
                    logintxt = "Potete registrarvi solo con PAYPAL" & vbCrLf
                    logintxt += "inviando 25.00 € sul mio conto Paypal ""payments@example.com""" & vbCrLf
                    logintxt += "voi riceverete per e-mail un login e una password, entro un tempo massimo di tre giorni." & vbCrLf
                    logintxt += "Riempite i campi di questa finestra con il vostro login e password" & vbCrLf
                    logintxt += "Quindi premere di nuovo "" CONFERMA "", poi chiudere e riavviare FENVEREX 2016" & vbCrLf
                    logintxt += "Login e password saranno validi anche per i futuri aggiornamenti fino alla versione 2.9 ," & vbCrLf
                    logintxt += "tranne se FENVEREX rileva un uso illegale dei vostri codici strettamente personali." & vbCrLf

                    Label1.Text = logintxt
                End If
                If English = True Then
                    logintxt = "You can register only with PAYPAL" & vbCrLf
                    logintxt += "To register, please send 25.00 € to my Paypal account ""payments@example.com""" & vbCrLf
                    logintxt += "You will receive by mail a login and a password. Please allow 2 or 3 days." & vbCrLf
                    logintxt += "Fill the fields of this windows with your login and password" & vbCrLf
                    logintxt += "Then press ""VALIDATE"" again, exit and run FENVEREX 2016 again." & vbCrLf
                    logintxt += "Login and Password will be available for further updates, up to version 2.9," & vbCrLf
                    logintxt += "unless FENVEREX notices illegal use of your codes." & vbCrLf
                    Label1.Text = logintxt
                End If
            Case Else
                ' Opening a StreamWriter on a path without an append flag replaces any earlier
                ' contents, so only the latest login and password are kept.
                Dim outstream As New System.IO.StreamWriter(licenseFile)
                ' The login is stored in upper case, so the saved value does not depend on the
                ' case the user typed.
                outstream.WriteLine(TBoxLogin.Text.ToUpper)
                ' Val keeps only the leading numeric part of the password text: "12345678901" is
                ' written as 12345678901, "12ab" as 12, and text with no leading digits as 0.
                outstream.WriteLine(Val(TBoxPW.Text))
                ' Closing flushes the buffered lines to disk before the form is disposed; without
                ' it the file could be left empty.
                outstream.Close()
                If French = True Then MsgBox("SVP FERMEZ ET RELANCEZ FENVEREX")
                If Italian = True Then MsgBox("PER PIACERE CHIUDERE E RIAVVIARE FENVEREX")
                If English = True Then MsgBox("PLEASE CLOSE AND RESTART FENVEREX")
                ' The form disposes itself after the restart message, so it must be created again
                ' before the user can register a second time.
                Me.Dispose()
        End Select

    End Sub

    ''' <summary>
    ''' The check needs at least 6 characters of login and 11 of password, for example "ABCDEF" with
    ''' "12345678901". The same check runs in both handlers, so the order in which the boxes are
    ''' filled does not matter. Nothing sets the caption back to "REGISTER" if the text is shortened
    ''' afterwards.
    ''' </summary>
    Private Sub TBoxLogin_TextChanged(sender As Object, e As EventArgs) Handles TBoxLogin.TextChanged
        If Len(TBoxLogin.Text) > 5 And Len(TBoxPW.Text) > 10 Then
            ButtonRegister.Text = "VALIDATE"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the login handler so that typing the password last can also enable validation.
    ''' </summary>
    Private Sub TBoxPW_TextChanged(sender As Object, e As EventArgs) Handles TBoxPW.TextChanged
        If Len(TBoxLogin.Text) > 5 And Len(TBoxPW.Text) > 10 Then
            ButtonRegister.Text = "VALIDATE"
        End If
    End Sub
End Class
