#!/usr/bin/env python3
"""Stand-in for the data site RaldaNor reads, which cannot be reached from here.

RaldaNor's requests reach it as an HTTP proxy (its .config names 127.0.0.1:18080 as the proxy), so
it answers whatever host they name. Pages are built from the small data set below, from each
request's query, in the HTML RaldaNor's parser reads: one SELECT per page, hidden INPUTs that carry
the query on, a two-row header table for parameters and one row per dated value.
Usage: site.py [port]
"""
import datetime
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit

BASINS = {1: "Tejo", 2: "Douro"}
TYPES = {10: "Hidrometrica", 20: "Meteorologica"}
# station id: (basin, type, name, x, y)
STATIONS = {
    101: (1, 10, "19E/01 - Almourol", 181550, 276400),
    102: (1, 10, "17F/02 - Tramagal", 192300, 281100),
    103: (1, 20, "20C/01 - Santarem", 120300, 250700),
    201: (2, 10, "05L/01 - Regua", 241800, 462300),
    202: (2, 20, "06K/01 - Pinhao", 252100, 465900),
}
# parameters by station type: id -> name
PARAMETERS = {10: {1: "Q - Caudal", 2: "H - Nivel"}, 20: {3: "P - Precipitacao"}}
FIRST = datetime.datetime(2024, 1, 1, 9, 0)
DAYS = 10
MARKS = ["", " (e)", "", " (<)", "", "", " (V_OS)", "", " (cv)", ""]


def value(station, parameter, day):
    """The value of a station's parameter on day number `day` (0 = FIRST)."""
    return round(station / 10 + parameter * 1.5 + day * 0.25, 2)


def series(station, parameter, tmin, tmax):
    """(date, value, mark) of every record with tmin <= date day <= tmax."""
    rows = []
    for day in range(DAYS):
        when = FIRST + datetime.timedelta(days=day)
        if tmin <= when.date() <= tmax:
            rows.append((when, value(station, parameter, day), MARKS[day]))
    return rows


def day_of(text):
    d, m, y = (int(p) for p in text.split("-"))
    return datetime.date(y, m, d)


def inputs(**pairs):
    return "".join('<INPUT TYPE=hidden NAME=%s VALUE="%s">\n' % (k, v) for k, v in pairs.items())


def select(name, options):
    body = "".join("<OPTION VALUE=%s>%s</OPTION>\n" % (v, t) for v, t in options)
    return "<SELECT NAME=%s>\n%s </SELECT>\n" % (name, body)


def page(body):
    return "<html><body>\n%s</body></html>\n" % body


def header(station, parameter):
    last = FIRST + datetime.timedelta(days=DAYS - 1)
    labels = ["Estacao", "Parametro", "Inicio", "Final", "N. de valores"]
    cells = [STATIONS[station][2], PARAMETERS[STATIONS[station][1]][parameter],
             FIRST.strftime("%d/%m/%Y"), last.strftime("%d/%m/%Y"), str(DAYS)]
    row = lambda items: "<tr>" + "".join("<td align=left>%s</td>" % i for i in items) + "</tr>\n"
    return "<table border=1>\n" + row(labels) + row(cells) + "</table>\n"


def answer(q):
    script = q.get("SCRIPT", "")
    if script == "bacias":
        return page(inputs(SCRIPT="rede") + select("bacia", sorted(BASINS.items())))
    if script == "siteinfo":
        _, _, name, x, y = STATIONS[int(q["estacao"])]
        return page("<table>\n<tr><td align=right>Estacao</td><td><b>%s</b></td></tr>\n"
                    "<tr><td align=right>Coord. X&nbsp;&nbsp;</td><td><b> %d </b></td></tr>\n"
                    "<tr><td align=right>Coord. Y&nbsp;&nbsp;</td><td><b> %d </b></td></tr>\n</table>\n" % (name, x, y))
    if script == "valores":
        station, parameter = int(q["estacao"]), int(q["parametro"])
        rows = series(station, parameter, day_of(q["TMIN"]), day_of(q["TMAX"]))
        lines = ["<TR class=v><td>%s<td align=right>%s%s" % (w.strftime("%d/%m/%Y-%H:%M"), v, m) for w, v, m in rows]
        return page(header(station, parameter) + "<table>\n" + "\n".join(lines) + "<tr></table></body></html>")[:-len("</body></html>\n")]
    if "parametro" in q:
        station, parameter = int(q["estacao"]), int(q["parametro"])
        last = FIRST + datetime.timedelta(days=DAYS - 1)
        return page(header(station, parameter) + inputs(SCRIPT="valores", estacao=station, parametro=parameter,
                                                        TMIN=FIRST.strftime("%d-%m-%Y"), TMAX=last.strftime("%d-%m-%Y")))
    if "estacao" in q:
        station = int(q["estacao"])
        kind = STATIONS[station][1]
        return page(inputs(SCRIPT="rede", bacia=q["bacia"], tipo=q["tipo"], estacao=station) +
                    select("parametro", sorted(PARAMETERS[kind].items())))
    if "tipo" in q:
        basin, kind = int(q["bacia"]), int(q["tipo"])
        found = [(s, v[2]) for s, v in sorted(STATIONS.items()) if v[0] == basin and v[1] == kind]
        return page(inputs(SCRIPT="rede", bacia=basin, tipo=kind, TMIN="01-01-1920") + select("estacao", found))
    if "bacia" in q:
        basin = int(q["bacia"])
        kinds = sorted({v[1] for v in STATIONS.values() if v[0] == basin})
        return page(inputs(SCRIPT="rede", bacia=basin) + select("tipo", [(k, TYPES[k]) for k in kinds]))
    return None


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        query = {}
        for part in urlsplit(self.path).query.split("&"):
            if "=" in part and part.split("=", 1)[0]:
                key, val = part.split("=", 1)
                query[key] = val
        try:
            body = answer(query)
        except (KeyError, ValueError):
            body = None
        if body is None:
            self.send_error(404)
            return
        data = body.encode("iso-8859-1")
        self.send_response(200)
        self.send_header("Content-Type", "text/html; charset=ISO-8859-1")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


if __name__ == "__main__":
    ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 18080), Handler).serve_forever()
