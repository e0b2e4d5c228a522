Imports System.Globalization
Imports ZenvoRo.Translation
''' <summary>
''' Builds the built-in language object in code. The module holds no state, so every call assembles
''' its result from scratch.
''' </summary>
Friend Module DefaultLanguages
    ''' <summary>
    ''' Picks the language once per call: German when the current culture's two-letter code is "de"
    ''' and Helper.isMarketPlace is True, and English in every other case. Both branches assign the
    ''' same set of keys, so a caller reading any key assigned here never meets Nothing. A key added
    ''' to only one branch stays Nothing in the other language, because String properties start out
    ''' as Nothing.
    ''' </summary>
    Public Function createTranslation() As ZenvoRo.Translation.translation
        ' The new object has no section objects yet. Every lang.section access below goes through
        ' a getter that creates the section on first use, so no section has to be constructed here
        ' before its strings are stored.
        Dim lang As New ZenvoRo.Translation.translation
        ' The D suffix makes both literals Decimal, matching the Decimal version and ommversion
        ' properties. They are set before the branch, so both languages carry 1.1 and 1.5. On
        ' serialization they become attributes of the root element.
        lang.version = 1.1D
        lang.ommversion = 1.5D
        ' Worked case: a device on culture de-AT yields "de", so with the flag True the German
        ' branch runs. The same device with the flag False, or a device on en-US (which yields
        ' "en"), falls through to English. AndAlso short-circuits, so Helper.isMarketPlace is
        ' evaluated only when the culture's language is German.
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName.ToLower = "de" AndAlso Helper.isMarketPlace Then
            ' language, filename and author are written as attributes of the root element, not as
            ' child elements. They describe the language set as a whole rather than any screen.
            lang.language = "Deutsch"
            lang.filename = "deutsch"
            lang.author = "Jan Novak"
            ' A chain such as lang.mainform.contextmenu.start passes through two lazy getters.
            ' mainform creates the mainform section and contextmenu creates its context-menu
            ' object; only then is the string stored. Later lines that reach the same section
            ' reuse those objects.
            lang.mainform.contextmenu.start = "Setze Start"
            lang.mainform.contextmenu.finish = "Setze Ziel"
            lang.mainform.contextmenu.clear = "Route löschen"
            lang.mainform.messages.debug = "Debug Version gestartet! Diese Version ist nur zur Fehlersuche gedacht!"
            ' The text ends in a colon and a space, so anything appended directly after it stays
            ' separated. Keep the trailing space in any edit, in both languages.
            lang.mainform.messages.memory = "Nicht genügend Arbeitsspeicher für dieses Programm. Freier Speicher: "
            lang.mainform.messages.version = "Version"
            lang.mainform.messages.internet = "ZenvoRo benutzt die Internetverbindung des Telefons um Karten herunterzuladen und für andere Dienste. Um unbeabsichtigt hohe Kosten zu vermeiden, können Sie Downloads blockieren. Möchten Sie auf Downloads verzichten?"
            lang.mainform.messages.osmcache = "Erstelle osmcache Ordner..."
            lang.mainform.messages.ok = "OK"
            lang.mainform.messages.unpacking = "Entpacke osmcache.zip..."
            lang.mainform.messages.maps = "Erstelle maps.xml..."
            lang.mainform.messages.loading = "Lade Karte..."
            lang.general.messages.downloads = "Dieses Feature benötigt eine Internetverbindung. Möchten Sie Downloads erlauben?"
            lang.general.messages.connection = "Internetverbindungen"
            lang.general.messages.error = "Unerwarteter Fehler!"
            lang.general.messages.register = "Bitte spende und registriere deine Kopie um alle Funktionen von ZenvoRo nutzen zu können."
            lang.general.labels.close = "Schließen"
            lang.general.labels.save = "Speichern"
            lang.general.labels.cancel = "Abbrechen"
            lang.general.labels.send = "Senden"
            lang.general.labels.add = "Hinzufügen"
            lang.general.labels.search = "Suchen"
            lang.general.labels.update = "Aktualisieren"
            lang.general.labels.select = "Auswählen"
            lang.general.units.miles = "Meilen"
            ' The unit strings differ between the languages only in casing ("Km" against "km"). m,
            ' mph, km/h, mi and yd are identical in both branches but are still assigned, so each
            ' language object is complete on its own.
            lang.general.units.km = "Km"
            lang.general.units.m = "m"
            lang.general.units.mph = "mph"
            lang.general.units.kmh = "km/h"
            lang.general.units.mi = "mi"
            lang.general.units.yd = "yd"
            lang.about.feedback = "Feedback senden"
            ' The same German word "Aktualisieren" is stored both here and under
            ' general.labels.update. Each is a separate property, so changing the wording means
            ' editing every place it is assigned.
            lang.about.updates = "Aktualisieren"
            lang.about.donate = "Spende, wenn dir diese App gefällt!"
            lang.about.website = "Offizielle Webseite"
            lang.about.about = "Über"
            lang.about.error = "Fehler beim Download!"
            lang.about.install = "Möchten Sie sie herunterladen und installieren?"
            lang.about.size = "Größe:"
            lang.about.download = "Herunterladen:"
            lang.about.register = "Registrierung"
            lang.cards.select = "Kartenordner:"
            lang.cards.device = "Gerätespeicher"
            lang.cards.application = "Anwendungsordner"
            lang.mapconfigure.configure = "Karte Bearbeiten"
            lang.mapconfigure.mapname = "Kartenname"
            ' The "{z}", "{x}" and "{y}" are part of the label text. This method applies no
            ' formatting or substitution to them.
            lang.mapconfigure.url = "Adresse (Legende: {z}=zoom,{x},{y})"
            lang.mapconfigure.directory = "Ordner"
            lang.feedback.feedback = "Feedback"
            ' The "~" characters are stored literally, and this method does not interpret them.
            ' The German text has two of them and so splits into 3 parts, while the English
            ' counterpart has eight and splits into 9. Any handling of them therefore belongs to
            ' the code that reads the string.
            lang.feedback.information = "Sag mir was du denkst!~Dein Feedback erscheint auf der offiziellen~ZenvoRo Homepage."
            lang.maps.maps = "Karten"
            lang.maps.contextmenu.usemap = "Karte benutzen"
            lang.maps.contextmenu.configure = "Bearbeiten"
            lang.maps.contextmenu.remove = "Entfernen"
            lang.map.messages.startfinish = "Start oder Ziel der Route fehlt!"
            lang.map.messages.missing = "Adresse fehlt"
            lang.map.messages.errorroute = "Fehler in der Routenberechnung!"
            lang.map.messages.errorws = "Fehler beim Webservice"
            lang.map.messages.robert = "Jan hat dir geantwortet:"
            lang.map.messages.answer = "Feedback Antwort"
            lang.map.messages.fbsent = "Feedback gesendet!"
            lang.map.messages.feedback = "ZenvoRo - Feedback"
            lang.map.messages.delfolder = "Soll der dazugehörige Kartenordner auch gelöscht werden?"
            lang.map.messages.delmaps = "Karte löschen"
            lang.map.status.downloading = "Lade"
            lang.map.status.datausage = "Datenverbrauch"
            lang.map.status.route = "Route von/nach"
            lang.map.status.distance = "Entfernung"
            lang.map.status.speed = "Geschwindigkeit"
            lang.map.gps.gps = "GPS"
            lang.map.gps.position = "GPS Position ungültig"
            lang.map.gps.altitude = "Höhe"
            lang.map.gps.notvalid = "ungültig"
            lang.map.gps.heading = "Richtung"
            lang.map.gps.radius = "Position innerhalb"
            lang.menu.search = "Suche"
            lang.menu.minimize = "Minimieren"
            lang.menu.maps = "Karten"
            lang.menu.about = "Über"
            lang.menu.controls = "Bedienelemente"
            lang.menu.info = "Info"
            lang.menu.settings = "Einstellungen"
            lang.menu.exit = "Beenden"
            lang.menu.menu = "MENÜ"
            lang.search.messages.empty = "Adressen Feld ist leer."
            lang.search.messages.error = "Unerwarteter Fehler."
            lang.search.contextmenu.show = "Zeige auf Karte"
            ' This text repeats mainform.contextmenu.start and bookmarks.contextmenu.start. Each
            ' is still its own property, so a screen reading one is unaffected when another is
            ' changed.
            lang.search.contextmenu.start = "Setze Start"
            lang.search.contextmenu.finish = "Setze Ziel"
            ' search, searching and found are stored directly on the search section rather than on
            ' a sub-object, unlike messages and contextmenu just above.
            lang.search.search = "Adressen Suche"
            lang.search.searching = "Suche..."
            lang.search.found = "Treffer gefunden:"
            lang.settings.settings = "Einstellungen"
            lang.settings.downloads = "Downloads zulassen"
            lang.settings.gsm = "GSM-Ortung zulassen"
            lang.settings.gps = "GPS benutzen"
            lang.settings.miles = "Entfernung in Meilen"
            lang.settings.pedestrian = "Fußgänger Routen"
            lang.settings.language = "Sprache"
            lang.register.register = "Registrieren"
            lang.register.email = "Email-Adresse:"
            lang.register.info = "Bitte gib die Email-Adresse an~die du auch zum Spenden für~ZenvoRo durch PayPal~genutzt hast."
            lang.register.messages.thanks = "Vielen Dank für die Registrierung von ZenvoRo!"
            lang.register.messages.invalid = "Die Email-Adresse ist ungültig!"
            lang.languages.languages = "Sprachen"
            lang.languages.messages.restart = "Eventuell musst du ZenvoRo neustarten damit die Übersetzung vollständig ist."
            ' From here on, further keys go into sections already touched above, in mixed order
            ' (general.labels.sync after the other labels, menu.bookmarks after menu.menu). Order
            ' has no effect, because each assignment only stores one string into a section object
            ' that already exists or is created on the spot.
            lang.general.labels.sync = "Synchronisieren"
            lang.menu.bookmarks = "Favoriten"
            lang.menu.tracks = "Tracks"
            lang.bookmarks.bookmarks = "Favoriten"
            lang.bookmarks.contextmenu.show = "Zeige auf Karte"
            lang.bookmarks.contextmenu.start = "Setze Start"
            lang.bookmarks.contextmenu.finish = "Setze Ziel"
            lang.bookmarks.contextmenu.edit = "Bearbeiten"
            lang.bookmarks.contextmenu.remove = "Entfernen"
            lang.bookmarks.messages.sync = "Synchronisation beendet."
            lang.general.messages.oldlang = "Deine Sprachdatei war nicht kompatibel mit dieser Version und wurde überschrieben."
            lang.mainform.contextmenu.bookmark = "Zu Favoriten hinzufügen"
            lang.bookmarkedit.bookmarkedit = "Favorit ändern"
            lang.bookmarkedit.title = "Titel"
            lang.bookmarkedit.description = "Beschreibung"
            lang.menu.layers = "Schichten"
            lang.settings.info = "Zeige Informationen"
            lang.settings.zoom = "Benutze 2x Zoom"
            lang.general.messages.pinchZoom = "Auf manchen Geräten von HTC unterstützt diese Version die Eingabe mit mehreren Fingern. Wenn Sie ein 'Multitouch'-fähiges Gerät haben, dann müssen Sie einen Soft Reset durchführen. Möchten Sie jetzt einen Soft Reset durchführen?"
            lang.general.labels.cut = "Ausschneiden"
            lang.general.labels.copy = "Kopieren"
            lang.general.labels.paste = "Einfügen"
            lang.mainform.contextmenu.redownload = "Karte aktualisieren"
            lang.settings.flight = "Flug-Routen"
            ' newinfo is a second, longer text beside feedback.information, and both are filled
            ' in, so code reading either key gets text. The "~ ~" sequence splits into an element
            ' holding a single space; for example "a~ ~b" split on "~" gives "a", " " and "b".
            lang.feedback.newinfo = "Sag mir was du denkst!~ ~Dein Feedback erscheint auf der offiziellen ZenvoRo Homepage. Es wird eine Geräteabhängige ID mit übertragen, sodass ich dir persönlich auf deine Mitteilung antworten kann.~ ~Vielen Dank für die Teilnahme."
            ' register.newinfo sits beside register.info and omits the "~" characters that info
            ' contains.
            lang.register.newinfo = "Bitte gib die Email-Adresse an, die du auch zum Spenden für ZenvoRo durch PayPal genutzt hast."
            lang.settings.speed = "Geschwindigkeit verbergen"
            lang.map.messages.delsure = "Willst du die Karte wirklich löschen?"
            lang.about.newerversion = "Es gibt eine neue Version!"
            lang.about.nonewversion = "Du hast bereits die aktuellste Version!"
            lang.languages.messages.oldversion = "Die Sprachdatei ist für eine ältere Version von ZenvoRo und kann nicht verwendet werden."
            ' This is the last German key. The English branch below must receive the same key, or
            ' it stays Nothing in the English object.
            lang.mainform.contextmenu.clearsearch = "Lösche Suchergebnisse"
        Else
            ' English is the result for every culture other than German, and also for German
            ' devices when Helper.isMarketPlace is False. This branch therefore has to stay
            ' complete on its own.
            lang.language = "English"
            lang.filename = "english"
            lang.author = "Jan Novak"
            ' Keys follow the same order as in the German branch, so the two lists can be compared
            ' line by line when a key is added or removed.
            lang.mainform.contextmenu.start = "set start"
            lang.mainform.contextmenu.finish = "set finish"
            lang.mainform.contextmenu.clear = "clear route"
            lang.mainform.messages.debug = "Debug version started! This version is for debugging reasons only!"
            ' Same trailing colon and space as the German memory text.
            lang.mainform.messages.memory = "There is not enough memory for this application. Free memory: "
            lang.mainform.messages.version = "Version"
            lang.mainform.messages.internet = "ZenvoRo uses your phone's internet connection to download map tiles that are not cached and other services. To avoid high connection costs you can disallow the download. Do you want to turn off automatic downloading?"
            lang.mainform.messages.osmcache = "Creating osmcache folder..."
            lang.mainform.messages.ok = "OK"
            lang.mainform.messages.unpacking = "unpacking osmcache.zip..."
            lang.mainform.messages.maps = "creating maps.xml..."
            lang.mainform.messages.loading = "loading map..."
            lang.general.messages.downloads = "This feature is only available with an internet connection. Do you want to allow downloads?"
            lang.general.messages.connection = "internet connections"
            lang.general.messages.error = "Sorry, an error occured!"
            lang.general.messages.register = "Please donate and register your copy to be able to use all features of ZenvoRo."
            lang.general.labels.close = "close"
            lang.general.labels.save = "save"
            lang.general.labels.cancel = "cancel"
            lang.general.labels.send = "send"
            lang.general.labels.add = "add"
            lang.general.labels.search = "search"
            lang.general.labels.update = "update"
            lang.general.labels.select = "select"
            lang.general.units.miles = "miles"
            lang.general.units.km = "km"
            lang.general.units.m = "m"
            lang.general.units.mph = "mph"
            lang.general.units.kmh = "km/h"
            lang.general.units.mi = "mi"
            lang.general.units.yd = "yd"
            lang.about.feedback = "send feedback"
            lang.about.updates = "update"
            lang.about.donate = "Please donate if you like this app!"
            lang.about.website = "official website"
            lang.about.about = "about"
            lang.about.error = "download error!"
            lang.about.install = "Do you want to download and install it?"
            lang.about.size = "size:"
            lang.about.download = "downloading:"
            lang.about.register = "register"
            lang.cards.select = "select storage"
            lang.cards.device = "device memory"
            lang.cards.application = "application path"
            lang.mapconfigure.configure = "configure maps"
            lang.mapconfigure.mapname = "map name"
            lang.mapconfigure.url = "url (use {z}=zoom,{x},{y})"
            lang.mapconfigure.directory = "directory"
            lang.feedback.feedback = "feedback"
            ' This text carries eight "~" characters against two in the German version, so the two
            ' languages do not share a part count.
            lang.feedback.information = "Tell me what you think!~Your feedback will be posted on the official~ZenvoRo homepage.~You may receive an answer to your feedback.~Your feedback is completely anonymous.~However, a device dependet ID will be sent~along with your feedback to be able to write~you an answer.~Thank you for participation!"
            lang.maps.maps = "maps"
            lang.maps.contextmenu.usemap = "use map"
            lang.maps.contextmenu.configure = "configure"
            lang.maps.contextmenu.remove = "remove"
            lang.map.messages.startfinish = "Start or finish of route not provided!"
            lang.map.messages.missing = "address missing"
            lang.map.messages.errorroute = "Error occured in route calculation!"
            lang.map.messages.errorws = "webservice error"
            lang.map.messages.robert = "Jan wrote you an answer:"
            lang.map.messages.answer = "feedback answer"
            lang.map.messages.fbsent = "Feedback sent!"
            lang.map.messages.feedback = "ZenvoRo - feedback"
            lang.map.messages.delfolder = "Do you also want to delete the corresponding maps folder?"
            lang.map.messages.delmaps = "delete map"
            lang.map.status.downloading = "downloading"
            lang.map.status.datausage = "data usage"
            lang.map.status.route = "route from/to"
            lang.map.status.distance = "distance"
            lang.map.status.speed = "speed"
            lang.map.gps.gps = "GPS"
            lang.map.gps.position = "GPS position not valid"
            lang.map.gps.altitude = "altitude"
            lang.map.gps.notvalid = "not valid"
            lang.map.gps.heading = "heading"
            lang.map.gps.radius = "position within"
            lang.menu.search = "search"
            lang.menu.minimize = "minimize"
            lang.menu.maps = "maps"
            lang.menu.about = "about"
            lang.menu.controls = "controls"
            lang.menu.info = "info"
            lang.menu.settings = "settings"
            lang.menu.exit = "exit"
            ' "MENU" is upper case in both languages, unlike the other menu entries.
            lang.menu.menu = "MENU"
            lang.search.messages.empty = "Address field is empty."
            lang.search.messages.error = "Sorry, an error occured."
            lang.search.contextmenu.show = "show on map"
            lang.search.contextmenu.start = "set start"
            lang.search.contextmenu.finish = "set finish"
            lang.search.search = "address search"
            lang.search.searching = "searching..."
            lang.search.found = "matches found:"
            lang.settings.settings = "settings"
            lang.settings.downloads = "allow downloads"
            lang.settings.gsm = "allow GSM locationing"
            lang.settings.gps = "use GPS device"
            lang.settings.miles = "distance in miles"
            lang.settings.pedestrian = "pedestrian route"
            lang.settings.language = "language"
            lang.register.register = "register"
            lang.register.email = "email-address:"
            lang.register.info = "Please enter the email address~that you have used for donating~for ZenvoRo through PayPal."
            lang.register.messages.thanks = "Thank you for registering ZenvoRo!"
            lang.register.messages.invalid = "The email address is invalid!"
            lang.languages.languages = "languages"
            lang.languages.messages.restart = "You might need to restart ZenvoRo to have it fully translated."
            lang.general.labels.sync = "synchronize"
            lang.menu.bookmarks = "bookmarks"
            lang.menu.tracks = "tracks"
            lang.bookmarks.bookmarks = "bookmarks"
            lang.bookmarks.contextmenu.show = "show on map"
            lang.bookmarks.contextmenu.start = "set start"
            lang.bookmarks.contextmenu.finish = "set finish"
            lang.bookmarks.contextmenu.edit = "edit"
            lang.bookmarks.contextmenu.remove = "remove"
            lang.bookmarks.messages.sync = "synchronisation complete."
            lang.general.messages.oldlang = "Your language file was not compatible with this version and has been overwritten."
            lang.mainform.contextmenu.bookmark = "bookmark"
            lang.bookmarkedit.bookmarkedit = "edit bookmark"
            lang.bookmarkedit.title = "title"
            lang.bookmarkedit.description = "description"
            lang.menu.layers = "layers"
            lang.settings.info = "show information"
            lang.settings.zoom = "enable 2x zoom"
            lang.general.messages.pinchZoom = "This version supports HTC's multitouch zooming. If you have a multitouch capable device you need to do a soft reset in order to use this feature. Would you like to do a soft reset, now?"
            lang.general.labels.cut = "cut"
            lang.general.labels.copy = "copy"
            lang.general.labels.paste = "paste"
            lang.mainform.contextmenu.redownload = "update tiles"
            lang.settings.flight = "flight routes"
            ' Like the German newinfo, this text uses "~ ~" pairs, each of which yields a part
            ' holding only a space.
            lang.feedback.newinfo = "Tell me what you think!~ ~Your feedback will be posted on the official ZenvoRo homepage. You may receive an answer to your feedback. Your feedback is completely anonymous. However, a device dependent ID will be sent along with your feedback to be able to write you an answer.~ ~Thank you for participation!"
            lang.register.newinfo = "Please enter the email address that you have used for donating for ZenvoRo through PayPal."
            lang.settings.speed = "hide speed info"
            lang.map.messages.delsure = "Are you sure you want to delete this map?"
            lang.about.newerversion = "A newer version is available!"
            lang.about.nonewversion = "You've got the latest version!"
            lang.languages.messages.oldversion = "The language file is for an older version of ZenvoRo and therefore can not be used."
            ' This is the last English key. Every key assigned in this branch needs a German
            ' counterpart above, and the reverse also holds.
            lang.mainform.contextmenu.clearsearch = "clear search results"
        End If
        ' Returns a new object on every call, and nothing is cached. The culture and
        ' Helper.isMarketPlace are read again each time, and two calls never share section
        ' objects.
        Return lang
    End Function
End Module
