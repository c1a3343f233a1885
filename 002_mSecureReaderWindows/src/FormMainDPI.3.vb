Imports veldeDor.Library.mUITools.Windows.UIs

Partial Class FormMainDPI
   Inherits _BaseForm

   ''' <summary>
   ''' Creates hidden holder panels and, for every configured instance, registers each message,
   ''' pattern and status text under a dotted key, with the German text given alongside it. With no
   ''' instances, only the panels are added and nothing is registered. The panels are never shown;
   ''' they only group the entries by kind.
   ''' </summary>
   Private Sub RegisterLabelControlsNotPermanentlyShown()

      ' The name "Default-Texts" differs from the "Default Texts" panel below only by its hyphen,
      ' so anything that finds these panels by name must use the exact spelling.
      Dim lControl = New Panel With {.Name = "Default-Texts", .Visible = False}
      ' Visible = False is set in the initializer, before the panel is added to the form, so this
      ' holder never appears on the form, even briefly.
      ControlDelegates.AddControlToControls(Me, lControl, False)
      ' Patterns holds templates written with named $[...] tokens, such as $[Produktnummer],
      ' instead of the numbered {0}-style slots used by most Default Texts entries.
      Dim lPattern = New Panel With {.Name = "Patterns", .Visible = False}
      ControlDelegates.AddControlToControls(Me, lPattern, False)
      ' Default Texts gathers general captions, questions and confirmations. Several of them, such
      ' as NewItemTitle and DeleteQuestion, take a single {0} argument.
      Dim lDefaultTexts = New Panel With {.Name = "Default Texts", .Visible = False}
      ControlDelegates.AddControlToControls(Me, lDefaultTexts, False)
      ' Error Texts receives captions and failure messages, among them the log-in, license-number
      ' and device errors. The group is chosen per registration, so "ERROR" in a control name does
      ' not by itself place an entry here; License.Open locally.ERROR, for example, sits in
      ' Internal Texts.
      Dim lErrorTexts = New Panel With {.Name = "Error Texts", .Visible = False}
      ControlDelegates.AddControlToControls(Me, lErrorTexts, False)
      ' Internal Texts mostly holds short progress lines ending in "...", such as "lade lokale
      ' Lizenz...", which describe steps while a license is opened or documents are synchronised.
      Dim lInternalTexts = New Panel With {.Name = "Internal Texts", .Visible = False}
      ControlDelegates.AddControlToControls(Me, lInternalTexts, False)

      ' Unlike the panels above, this one is never added to the form. It is only the parent handed
      ' to the two message-box registrations in the loop.
      Dim lMBpnl = New Panel With {.Name = "Message-Boxes", .Visible = False}
      ' Every text is registered once per instance, with that instance's SwitchName. Adding a new
      ' text means adding it inside this loop, or the other instances will not get it.
      For Each lInstance As mSecureReaderDataAccess.Instance In mSecureReaderDataAccess.AppCore.Instances
         ' Both message-box entries share the control name "Messageboxes". Only their keys tell
         ' the update notice apart from the SearchText caption.
         ControlsHandler.RegisterControlVirtual(lMBpnl, "Messageboxes", lInstance.SwitchName,
                                      "mSecureReader.Messagebox.Info.Has no Update.Text", "Sie verwenden die aktuellste Version.")
         ' This key is registered again further down as "Search.EmptySearchString.Title", with the
         ' same text "Hinweis". If the wording changes, change both so the two registrations keep
         ' the same default.
         ControlsHandler.RegisterControlVirtual(lMBpnl, "Messageboxes", lInstance.SwitchName,
                                      "mSecureReader.Messagebox.Info.Missing SearchText.Caption", "Hinweis")

         ' ErrorCaption and the later "Error" entry both default to "Fehler" but use different
         ' keys, so each can be translated separately.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "ErrorCaption", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.ErrorCaption", "Fehler")


         ' {0} takes the item kind. For example, "Kunde" gives "neue 'Kunde'". RelateItemTitle
         ' below takes the same single argument.
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "NewItemTitle", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.NewItemTitle", "neue '{0}'")
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "RelateItemTitle", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.RelateItemTitle", "'{0}' hinzufügen (verbinden)")

         ' With "Name" as its argument, this reads "'Name' darf nicht leer sein!".
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "RequiredFieldValidationError", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.RequiredFieldValidationError", "'{0}' darf nicht leer sein!")
         ' Slot {2} comes first in the sentence, yet the arguments keep their numbered positions.
         ' ("Nummer", "42", "Kunde") gives "Es existiert schon ein 'Kunde'-Datensatz mit 'Nummer'
         ' = '42'!", so the record kind is the third argument.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "UniqueValueFieldValidationError", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.UniqueValueFieldValidationError", "Es existiert schon ein '{2}'-Datensatz mit '{0}' = '{1}'!")
         ' The slot order is fixed by the wording. For example, ("Menge", 1, 10) gives "'Menge'
         ' muss zwischen 1 und 10 liegen!"; swapping the last two arguments reverses the range in
         ' the message.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "RangeValidationError", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.RangeValidationError", "'{0}' muss zwischen {1} und {2} liegen!")
         ' In the interpolated string, {{ and }} are escapes. The stored default therefore keeps
         ' literal {1}, {0} and {2}, while vbNewLine is inserted right away. ("Menge", "x", "zu
         ' groß") gives "Der Wert 'x' für 'Menge' ist ungültig!", a line break, then "zu groß".
         ' The value is slot {1} and the field name is slot {0}.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "ValidDataValidationError", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.ValidDataValidationError", $"Der Wert '{{1}}' für '{{0}}' ist ungültig!{vbNewLine}{{2}}")

         ' {0} is the item to delete. The neutral variant below has no slot at all, for cases
         ' where no item name is given.
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "DeleteQuestion", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.DeleteQuestion", "Wollen Sie '{0}' wirklich löschen?")
         ' The control name ("DeleteQuestionNeutral") and the key ("DeleteQuestionSimple") differ
         ' here. Do not derive one from the other.
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "DeleteQuestionNeutral", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.DeleteQuestionSimple", "Wirklich löschen?")
         ' The control name "Question" and the key ending "QuestionSimple" also differ, so copy
         ' both strings as written when adding a lookup.
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "Question", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.QuestionSimple", "Frage")
         ' By the wording "am {0}, um {1} Uhr", {0} takes the date and {1} the time. The control
         ' name ends in "Ok" while the key ends in "OK", so match each string exactly.
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "SaveOk", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.SaveOK", "Gespeichert am {0}, um {1} Uhr.")
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "Ok", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.OK", "OK")
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "Info", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.Info", "Info")
         ' DeleteOk uses the same two slots as SaveOk: the date first, then the time.
         ControlsHandler.RegisterControlVirtual(lDefaultTexts, "DeleteOk", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.DeleteOk", "Gelöscht am {0}, um {1} Uhr.")

         ' SaveError takes its detail in the numbered slot {0}, whereas ConnectionError below uses
         ' the named token $[ERROR]. Each text must be filled in the style it is written in.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "SaveError", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.SaveError", "Fehler beim Speichern: {0}")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "Error", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.Error", "Fehler")
         ' The token $[ERROR] recurs in many texts below. Each of them expects the error detail
         ' under exactly that upper-case name.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "ConnectionError", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.ConnectionError", "Verbindungsfehler: $[ERROR]")
         ' This text has no placeholder at all, so it can be shown without any arguments.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "SaveErrorGeneralMessage", lInstance.SwitchName,
                                      "mSecureReader.DefaultTexts.SaveErrorGeneralMessage", "Nicht gespeichert.")

         ' Because the tokens are named, their order here only sets the title layout: product
         ' number, a dot, the year, a dash, then the designation.
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern Document Title", lInstance.SwitchName,
                                      "mSecureReader.Product.Title.Pattern", "$[Produktnummer].$[Jahr] - $[Bezeichnung]")
         ' The control names of this pattern and the contract pattern below say they produce
         ' $[Lizenz.Info], the token that opens the watermark pattern. Both default to
         ' $[Lizenz.Bezeichnung], so single licenses and contracts show the same until one of the
         ' patterns is changed.
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern License single (= $[Lizenz.Info])", lInstance.SwitchName,
                                      "mSecureReader.SRD.Lizenz.Pattern", "$[Lizenz.Bezeichnung]")
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern License Contract (= $[Lizenz.Info])", lInstance.SwitchName,
                                      "mSecureReader.SRD.Lizenz_Vertrag.Pattern", "$[Lizenz.Bezeichnung]")
         ' The watermark combines tokens for license, company, user and the current date in one
         ' line. The colon and commas are literal text between them.
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern Watermark", lInstance.SwitchName,
                                      "mSecureReader.SRD.Watermark.Pattern",
                                      "$[Lizenz.Info]: $[Firma.Firma], $[Benutzer.Vorname] $[Benutzer.Name], $[Date.Now]")
         ' All three sync patterns share the control name "Pattern Sync-Status". Only their keys
         ' (…download, …delete, …OK) tell them apart.
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern Sync-Status", lInstance.SwitchName,
                                      "mSecureReader.Product.Sync.Title.Pattern.download", "download -> $[Produktnummer]:$[Jahr] $[SprachCode]...")
         ' The download and delete patterns end in "..." as progress text, while the OK pattern
         ' below puts the result after the arrow.
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern Sync-Status", lInstance.SwitchName,
                                      "mSecureReader.Product.Sync.Title.Pattern.delete", "delete -> $[Produktnummer]:$[Jahr] $[SprachCode]...")
         ControlsHandler.RegisterControlVirtual(lPattern, "Pattern Sync-Status", lInstance.SwitchName,
                                      "mSecureReader.Product.Sync.Title.Pattern.OK", "$[Produktnummer]:$[Jahr] $[SprachCode] -> OK")

         ' Key segments may contain spaces, as in "open License.read Config". The whole dotted
         ' string is the key, so spaces and case must be kept exactly.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Read Configuration", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read Config", "lese Konfigurationsdaten aus...")
         ' The OK state goes to Internal Texts, while its failure counterpart below goes to Error
         ' Texts.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Online State.OK", lInstance.SwitchName,
                                      "mSecureReader.IsOnline.Status.OK", "verbunden")
         ' vbNewLine is inserted at registration, so the default puts $[ERROR] on its own line
         ' below "Verbindung nicht möglich:".
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "Online State.ERROR", lInstance.SwitchName,
                                      "mSecureReader.IsOnline.Status.fail", $"Verbindung nicht möglich:{vbNewLine}$[ERROR]")
         ' This text needs two tokens, $[Url] and $[ERROR]. The two vbNewLine in a row leave a
         ' blank line before the error detail.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "Action.Open Shop.ERROR", lInstance.SwitchName,
                                      "mSecureReader.Action.ShopStart.fail", $"Ihr Internet-Browser durfte nicht gestartet werden!{vbNewLine}Öffnen Sie bitte selber die Webseite $[Url].{vbNewLine}{vbNewLine}Fehlermeldung: $[ERROR]")
         ' The file token here is $[Filename], while the license import error further down uses
         ' $[File]. Fill in the token each text actually contains.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "Action.Open Help.ERROR", lInstance.SwitchName,
                                      "mSecureReader.Action.OpenHelp.fail", $"Die Hilfedatei '$[Filename]' konnte nicht geöffnet werden!{vbNewLine}{vbNewLine}Fehlermeldung: $[ERROR]")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open locally", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.locally", "lade lokale Lizenz...")
         ' Although its control name ends in ERROR, this entry sits in Internal Texts, unlike the
         ' online download error two entries below.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open locally.ERROR", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Error.open License.locally", "konnte lokale Lizenz nicht laden: $[ERROR]")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Download", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.online", "lade Lizenz online herunter...")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Open.ERROR", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Error.open License.online", "konnte ihre Lizenz nicht herunterladen: $[ERROR]")
         ' Each of the four validation failures that follow defaults to a sentence starting "Die
         ' Lizenz ist ungültig."
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Validate", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.validate", "überprüfe ihre Lizenz...")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Validate.ERROR.User", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Error.open License.validate.user", "Die Lizenz ist ungültig. Ihr Benutzername konnte nicht bestätigt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Validate.ERROR.Password", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Error.open License.validate.password", "Die Lizenz ist ungültig. Ihr Passwort konnte nicht bestätigt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Validate.ERROR.Checksum", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Error.open License.validate.checksum", "Die Lizenz ist ungültig. Die Lizenzdatei ist beschädigt oder wurde manipuliert.")
         ' Only the expiration failure carries $[ERROR]. The user, password and checksum failures
         ' above are fixed sentences.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Validate.ERROR.expired", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Error.open License.validate.expiration", "Die Lizenz ist ungültig. $[ERROR].")
         ' The read steps below share the key prefix "Portfolio.Status.open License.read", but
         ' some control names do not match their key's last segment. Contracts maps to
         ' LicenseContracts, and PrinterBlacklist maps to PrinterBlackLists.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read Groups", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read Groups", "lese Gruppen aus...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read Subgroups", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read Subgroups", "lese Untergruppen aus...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read Products", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read Products", "lese Dokumente aus...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read Contracts", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read LicenseContracts", "lese Abonnemente aus...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read LicenseClients", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read LicenseClients", "lese Lizenznummern aus...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read DeviceIds", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read DeviceIds", "lese registrierte Geräte aus...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.Open.read PrinterBlacklist", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.open License.read PrinterBlackLists", "lese Druckereinstellungen aus...")


         ' "Import License" is used as a control name twice, here in Internal Texts and just below
         ' in Error Texts. Their keys and parent panels differ.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Import License", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.import License", "kopiere Lizenzdatei...")
         ' The missing path is passed in through $[File].
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "Import License", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.import License.file not found", "Die angegebene Lizenzdatei '$[File]' konnte nicht gefunden werden.")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Delete License", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.delete License", "lösche lokale Lizenzdaten...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "License.decrypt", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.decrypt License", "entschlüssle ihre Lizenz...")

         ' The key "mSecureReader.License.invalid" is registered three times in each pass: here,
         ' as "License.Validate.ERROR.Question" and as "DeviceId.Add.Question.Title", each time
         ' with "Lizenzprüfung ist fehlgeschlagen". The control name here mentions Expiration, but
         ' the key does not. Keep the three default texts identical when editing.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Message.Validate.ERROR.Expiration", lInstance.SwitchName,
                                      "mSecureReader.License.invalid", "Lizenzprüfung ist fehlgeschlagen")
         ' $[Date] carries the expiry date. The line break separates the statement from the
         ' request to update.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Validate.ERROR.expired.Submessage", lInstance.SwitchName,
                                      "mSecureReader.License.expired", $"Ihre Lizenzdatei ist am $[Date] abgelaufen.{vbNewLine}Bitte aktualisieren Sie diese, um weiter mit dem Reader arbeiten zu können.")
         ' This three-line text with $[Date] asks about an update rather than reporting an error,
         ' yet it is registered in Error Texts.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Question.Update online", lInstance.SwitchName,
                                      "mSecureReader.License.will expire.Online Update Question", $"Ihre Lizenzdatei wird am $[Date] ablaufen.{vbNewLine}Sie können bis dahin ungehindert weiter mit dem Reader arbeiten.{vbNewLine}Möchten Sie die Lizenz trotzdem jetzt online aktualisieren?")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.Validate.ERROR.Question", lInstance.SwitchName,
                                      "mSecureReader.License.invalid", "Lizenzprüfung ist fehlgeschlagen")
         ' The HasLicensedProducts messages here and the UseLicenseNumber messages below reuse the
         ' same keys with the same German texts. UseLicenseNumber adds a "registriert" case, so
         ' that set has seven entries and this one has six.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.HasLicensedProducts.Messages.geloescht", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number deleted", "Die angegebene Lizenznummer ist gelöscht und kann nicht mehr benutzt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.HasLicensedProducts.Messages.inaktiv", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number inactive", "Die angegebene Lizenznummer ist deaktiviert und kann nicht mehr benutzt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.HasLicensedProducts.Messages.nicht_verfuegbar", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.unavailable", "Die angegebene Lizenznummer ist nicht mehr verfügbar.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.HasLicensedProducts.Messages.unbekannt", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number unknown", "Die angegebene Lizenznummer ist unbekannt.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.HasLicensedProducts.Messages.Vertrag_ist_voll", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.License full", "Die angegebene Lizenznummer kann nicht genutzt werden, weil das Abonnement bereits voll ist.")
         ' In each of the two sets, only the processing-error message takes $[ERROR], and it is
         ' followed by a literal period.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.HasLicensedProducts.Messages.Verarbeitungsfehler", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Error", "Es gab bei der Verarbeitung einen Fehler: $[ERROR].")

         ' Keys and texts match the HasLicensedProducts entries above. When a wording changes,
         ' change it in both sets so that both registrations of a key carry the same default.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.geloescht", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number deleted", "Die angegebene Lizenznummer ist gelöscht und kann nicht mehr benutzt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.inaktiv", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number inactive", "Die angegebene Lizenznummer ist deaktiviert und kann nicht mehr benutzt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.nicht_verfuegbar", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.unavailable", "Die angegebene Lizenznummer ist nicht mehr verfügbar.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.registriert", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number deleted", "Die angegebene Lizenznummer ist bereits registriert und kann nicht mehr benutzt werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.unbekannt", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Number unknown", "Die angegebene Lizenznummer ist unbekannt.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.Vertrag_ist_voll", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.License full", "Die angegebene Lizenznummer kann nicht genutzt werden, weil das Abonnement bereits voll ist.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "License.UseLicenseNumber.Messages.Verarbeitungsfehler", lInstance.SwitchName,
                                      "mSecureReader.License Number Handling.Error", "Es gab bei der Verarbeitung einen Fehler: $[ERROR].")


         ' Two named tokens are needed here: $[DeviceId] and $[Instance.Name]. A blank line
         ' separates the question from the explanation.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "DeviceId.Add.Question", lInstance.SwitchName,
                                      "mSecureReader.License.Device-Id.missing.Add Question", $"Die Gerätekennung '$[DeviceId]' wurde bislang noch nicht in Ihrem '$[Instance.Name]'-Konto registriert.{vbNewLine}{vbNewLine}Möchten Sie das Gerät jetzt online registrieren?")
         ' This title for the device question above reuses the license-invalid key and its text.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "DeviceId.Add.Question.Title", lInstance.SwitchName,
                                      "mSecureReader.License.invalid", "Lizenzprüfung ist fehlgeschlagen")
         ' Like the question above, this text uses $[Instance.Name]. Its second line announces the
         ' license download that follows a successful registration.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "DeviceId.Add.Messages.registered", lInstance.SwitchName,
                                      "mSecureReader.License.Device-Id.missing.registered", $"Dieses Geräte wurde erfolgreich Ihrem '$[Instance.Name]'-Konto hinzugefügt.{vbNewLine}Wir laden für Sie nun eine aktualisierte Lizenzdatei herunter.")
         ' This progress text is kept with the other "..." status lines in Internal Texts.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "DeviceId.Add.Messages.Status register", lInstance.SwitchName,
                                      "mSecureReader.Portfolio.Status.DeviceId.add", "registriere das Gerät in Ihrem Konto...")

         ' These two account messages sit in Internal Texts, while the other log-in errors that
         ' follow go to Error Texts. The panel is chosen per entry, not per key prefix.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "DeviceId.Add.Messages.Account_deleted", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Account_deleted", "Ihr Benutzerkonto '$[Username]' ist gelöscht.")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "DeviceId.Add.Messages.Account_disabled", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Account_disabled", "Ihr Benutzerkonto '$[Username]' ist deaktiviert.")
         ' The deleted, disabled, not-validated and no-user messages use $[Username]. The
         ' wrong-password, blacklist, permission and GUID messages have no token, and
         ' Verarbeitungsfehler takes $[ERROR] instead.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.Email_not_validated", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Email_not_validated", "Die Emailadresse für ihr Benutzerkonto '$[Username]' wurde noch nicht bestätigt.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.Fail_NO_User", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Fail_NO_User", "Ihr Benutzername '$[Username]' konnte nicht gefunden werden.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.Fail_Wrong_PWD", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Fail_Wrong_PWD", "Das angegebene Passwort ist falsch.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.Forbidden_by_TCPIP_Blacklist", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Forbidden_by_TCPIP_Blacklist", "Ihre TCPIP-Adresse wird vom System blockiert.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.Permission_denied", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Permission_denied", "Ihr Benutzerkonto hat nicht die nötige Berechtigung.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.unknown_Email_validation_GUID", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.unknown_Email_validation_GUID", "Die Validierungs-Id zu ihrem Benutzerkonto ist ungültig.")
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Messages.Verarbeitungsfehler", lInstance.SwitchName,
                                      "mSecureReader.LogIn.error.Verarbeitungsfehler", "Es ist ein Ausnahmefehler geschehen: $[ERROR].")
         ' This is the text half of the empty-search notice. Its title entry below uses the same
         ' "Missing SearchText.Caption" key as the message-box registration at the top of the
         ' loop.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Search.EmptySearchString.Info", lInstance.SwitchName,
                                      "mSecureReader.Messagebox.Info.Missing SearchText.Text", "Bitte geben Sie zur Suche einen Suchbegriff ein.")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Search.EmptySearchString.Title", lInstance.SwitchName,
                                      "mSecureReader.Messagebox.Info.Missing SearchText.Caption", "Hinweis")
         ' This caption for a failed device registration has no placeholder.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.ERROR.Question.Title", lInstance.SwitchName,
                                      "mSecureReader.DeviceId.add fail", "Gerät hinzufügen ist fehlgeschlagen")
         ' This text and the two that follow end with a question after the line break. A caller
         ' showing them should offer a yes/no choice rather than a plain notice.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.Max Device Ids.Question", lInstance.SwitchName,
                                      "mSecureReader.DeviceId.error.Max", $"Die maximal verfügbare Anzahl an Geräten ist erreicht.{vbNewLine}Möchten Sie jetzt den Geräte-Manager öffnen, um ev. ein altes Gerät zu entfernen?")
         ' $[ERROR] sits in quotes before the line break, and the question about the device
         ' manager follows on the next line.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.ERROR.Question", lInstance.SwitchName,
                                      "mSecureReader.DeviceId.error.fail", $"Die Registrierung Ihres Gerätes ist fehlgeschlagen: '$[ERROR]'{vbNewLine}Möchten Sie jetzt den Geräte-Manager öffnen, um es nochmal selber zu probieren?")
         ' Unlike the two texts before it, this one ends with a request to get in touch rather
         ' than a question, even though its control name contains "Question".
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Add.LogIn fail.Question", lInstance.SwitchName,
                                      "mSecureReader.DeviceId.error.could Not logIn", $"Die Registrierung Ihres Gerätes ist fehlgeschlagen, weil Sie nicht angemeldet werden konnten: '$[ERROR]'{vbNewLine}Bitte setzen Sie sich mit uns in Verbindung.")
         ' The key follows the path of a control text (UcDeviceManager.lblInfo.Text…) rather than
         ' the Portfolio or DeviceId prefixes. $[ERROR] goes on its own line.
         ControlsHandler.RegisterControlVirtual(lErrorTexts, "DeviceId.Remove.ERROR.Question", lInstance.SwitchName,
                                      "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.Delete.fail", $"Die Gerätekennung konnten nicht entfernt werden:{vbNewLine}$[ERROR]")
         ' The four document-sync status texts map to distinct keys under "mSecureReader.Data".
         ' The names differ only in their last segment (none, online, License, compare).
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Documents.Sync.Status", lInstance.SwitchName,
                                      "mSecureReader.Data.Load DocumentInfos.Local", "Dokumente analysieren...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Documents.Sync.Status.online", lInstance.SwitchName,
                                      "mSecureReader.Data.Load DocumentInfos.Online", "Dokumente abfragen...")
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Documents.Sync.Status.License", lInstance.SwitchName,
                                      "mSecureReader.Data.Load DocumentInfos.License File", "Dokumente auslesen...")
         ' The compare step has the longest text. All four sync status lines end in "..." and take
         ' no placeholders.
         ControlsHandler.RegisterControlVirtual(lInternalTexts, "Documents.Sync.Status.compare", lInstance.SwitchName,
                                      "mSecureReader.Data.Compare DocumentInfos", "Aktualität von lokalen Dokumenten überprüfen...")

      Next


   End Sub


End Class
