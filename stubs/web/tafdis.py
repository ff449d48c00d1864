"""Stand-in for the Agenzia delle Entrate's TafDis service (www1.agenziaentrate.gov.it/servizi/
TafDis/download.php), which hands out, per provincial office, the fiducial points table (TAF) and
the archive of their measured distances (DIST) as a ZIP.

download.php?tipofile=TAF|DIST&iduff=XY1 answers a ZIP, built at each request, holding the
province's *.TAF (resp. *.DIS) files kept in stubs/tafdis/XY/ (XY = iduff without its final
office digit); 404 when the province has none. The entries are stored uncompressed.
Formats (text, CRLF, fixed columns, 1-based):
  TAF, 250 chars: 1-4 comune, 5 section, 6-9 sheet (3 digits + annex, 0 = none), 10-11 PF number,
    12-71 description, 72-85 North, 86-99 East (metres, 3 decimals), 100 planimetric
    reliability, 101-110 elevation (2 decimals), 111 its reliability, 112-121 date, rest blank.
  DIS: 1-11 first PF and 12-22 second PF (TAF cols 1-11), 23-32 distance (metres, 3 decimals),
    33-42 date, 43-60 protocol.
"""
import glob, io, os, zipfile

DATI = os.path.join(os.path.dirname(os.path.dirname(os.path.abspath(__file__))), "tafdis")
ESTENSIONE = {"TAF": ".TAF", "DIST": ".DIS"}


def download(query):
    tipo = query.get("tipofile", "").upper()
    provincia = query.get("iduff", "")[:-1].upper()
    if tipo not in ESTENSIONE or not provincia.isalpha():
        return 400, "text/plain", b"richiesta non valida"
    files = sorted(f for f in glob.glob(os.path.join(DATI, provincia, "*"))
                   if f.upper().endswith(ESTENSIONE[tipo]))
    if not files:
        return 404, "text/plain", b"nessun file per l'ufficio"
    buffer = io.BytesIO()
    with zipfile.ZipFile(buffer, "w", zipfile.ZIP_STORED) as archivio:
        for f in files:
            archivio.write(f, os.path.basename(f))
    return 200, "application/zip", buffer.getvalue()


ROUTES = {"/servizi/TafDis/download.php": download}
