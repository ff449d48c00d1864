"""Stand-in for the Agenzia delle Entrate's Monografie service (the monographs of the trust
points, PF), as OK_MONOGRAFIE reaches it under /servizi/Monografie/.

risultato.php?provincia=NAME&co=CODE&foglio=N lists the PDFs kept in
stubs/monografie/<NAME>/<CODE>/<N>/ (NAME = the province name without spaces, e.g. VIBOVALENTIA;
CODE = the comune's cadastral code), one link to download.php each; download.php, with the same
fields and pf=<file name without .PDF>, returns that PDF (404 when there is none).
"""
import glob, html, os, urllib.parse

ARCHIVIO = os.path.join(os.path.dirname(os.path.dirname(os.path.abspath(__file__))), "monografie")


def cartella(query):
    parti = [os.path.basename(query.get(k, "").strip().upper()) for k in ("provincia", "co", "foglio")]
    return os.path.join(ARCHIVIO, *parti) if all(parti) else None


def risultato(query):
    dove = cartella(query)
    righe = []
    for nome in sorted(glob.glob(os.path.join(dove, "*.[Pp][Dd][Ff]"))) if dove else []:
        pf = os.path.splitext(os.path.basename(nome))[0]
        campi = urllib.parse.urlencode([(k, query[k]) for k in ("provincia", "co", "foglio")] + [("pf", pf)])
        righe.append('<tr><td>%s</td><td><a href="download.php?%s"><img src="pdf.gif" alt="PDF"></a></td></tr>'
                     % (html.escape(pf), html.escape(campi)))
    testo = ("<html><body><h3>Monografie: provincia %s, comune %s, foglio %s</h3>\n<p>Trovate: %d</p>\n<table>\n%s\n</table></body></html>\n"
             % (tuple(html.escape(query.get(k, "")) for k in ("provincia", "co", "foglio")) + (len(righe), "\n".join(righe))))
    return 200, "text/html; charset=utf-8", testo.encode("utf-8")


def download(query):
    dove = cartella(query)
    pf = os.path.basename(query.get("pf", ""))
    for nome in glob.glob(os.path.join(dove, "*")) if dove and pf else []:
        if os.path.splitext(os.path.basename(nome))[0] == pf and nome.lower().endswith(".pdf"):
            with open(nome, "rb") as f:
                return 200, "application/pdf", f.read()
    return 404, "text/plain", b"monografia non trovata"


ROUTES = {"/servizi/Monografie/risultato.php": risultato, "/servizi/Monografie/download.php": download}
