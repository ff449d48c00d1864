"""Stand-in for the Agenzia delle Entrate's ArchiviSW service (the Docfa provincial archives).

ricerca.php?sw=docfa4004&prov=ark_xx.exe answers the self-extracting archive of province XX:
the ark stand-in program (bin/ArkDocfa.exe, built from stubs/docfa/ark) with a ZIP of
stubs/docfa/archivi/XX/ appended (entries XX/<file>). Without prov it answers the page that lists
the archives there, with the date of each. A province with no folder there answers 404.
"""
import html, io, os, time, zipfile

ROOT = os.path.dirname(os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
ARCHIVI = os.path.join(ROOT, "stubs", "docfa", "archivi")
ARK = os.path.join(ROOT, "bin", "ArkDocfa.exe")


def ricerca(query):
    prov = query.get("prov", "")
    if not prov:
        righe = []
        for sigla in sorted(os.listdir(ARCHIVI)):
            cartella = os.path.join(ARCHIVI, sigla)
            data = max(os.path.getmtime(os.path.join(cartella, f)) for f in os.listdir(cartella))
            righe.append('<tr><td><a href="ricerca.php?sw=%s&amp;prov=ark_%s.exe">ark_%s.exe</a></td><td>%s</td></tr>'
                         % (html.escape(query.get("sw", "")), sigla.lower(), sigla.lower(), time.strftime("%d/%m/%Y", time.localtime(data))))
        pagina = "<html><body><h1>Archivi provinciali %s</h1><table>%s</table></body></html>" % (html.escape(query.get("sw", "")), "".join(righe))
        return 200, "text/html", pagina.encode()
    sigla = prov.lower().replace("ark_", "").replace(".exe", "").upper()
    cartella = os.path.join(ARCHIVI, sigla)
    if not sigla.isalpha() or not os.path.isdir(cartella) or not os.path.isfile(ARK):
        return 404, "text/plain", b"archivio non trovato"
    with open(ARK, "rb") as f:
        risposta = io.BytesIO(f.read())
    risposta.seek(0, 2)
    with zipfile.ZipFile(risposta, "a") as archivio:
        for nome in sorted(os.listdir(cartella)):
            archivio.write(os.path.join(cartella, nome), sigla + "/" + nome)
    return 200, "application/octet-stream", risposta.getvalue()


ROUTES = {"/servizi/ArchiviSW/ricerca.php": ricerca}
