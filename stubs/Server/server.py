#!/usr/bin/env python3
# Stand-in for the outside web servers QUATANO talks to, on 127.0.0.1:8099 (python3 standard library only):
#   POST /PrefillService[/PrefillServiceService] the MCA prefill SOAP service (getCompanyDetailsNew by CIN,
#        getForm32DINDetails by DIN), answered from mca.json
#   GET  /locm.asp, POST /locm.asp (mrn=...)    the ICAI membership search page that frm_auditor reads, from icai.json
#   GET  /LiveUpdate/... (or /update/...)       the vendor's update files (folder update/)
#   POST /Service1.asmx                         the vendor's registration service: a licence server, it always refuses
# Start: python3 stubs/Server/server.py [port]
import json
import os
import sys
import urllib.parse
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from xml.sax.saxutils import escape

HERE = os.path.dirname(os.path.abspath(__file__))
UPDATE_DIR = os.path.join(HERE, "update")
SOAP_ENV = "http://schemas.xmlsoap.org/soap/envelope/"
PREFILL_NS = "http://prefill.eforms.userinterface.mydca.dca21.com"
# XmlType namespace of CompanyBlockReturnWithEmailDDto and Form32DINDtlsReturnDDto (src/mcaService).
DTO_NS = "http://dto.eforms.business.mydca.dca21.com"
TEMPURI_NS = "http://tempuri.org/"
DIRECTOR_FIELDS = ["strName", "strAddress", "strAddressNewLine1", "strAddressNewLine2", "strCity", "strState",
                   "strCountry", "strPin", "strEmailId", "strInTaxPAN", "strPassportNo", "dob"]


def load(name):
    with open(os.path.join(HERE, name), encoding="utf-8") as f:
        return json.load(f)


def envelope(body):
    return ('<?xml version="1.0" encoding="utf-8"?>'
            '<soap:Envelope xmlns:soap="%s" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" '
            'xmlns:xsd="http://www.w3.org/2001/XMLSchema"><soap:Body>%s</soap:Body></soap:Envelope>' % (SOAP_ENV, body))


def fault(text):
    return envelope("<soap:Fault><faultcode>soap:Server</faultcode><faultstring>%s</faultstring></soap:Fault>"
                    % escape(text))


def soap_call(data):
    """Returns (operation element name, namespace, {parameter local name: text}) of a SOAP 1.1 request."""
    body = ET.fromstring(data).find("{%s}Body" % SOAP_ENV)
    op = list(body)[0]
    ns, name = op.tag[1:].split("}") if op.tag.startswith("{") else ("", op.tag)
    return name, ns, {p.tag.split("}")[-1]: (p.text or "").strip() for p in op}


def prefill_answer(name, fields):
    # Wrapped document/literal: <opResponse><opReturn> in the service namespace, the DTO's members in DTO_NS.
    # An unknown CIN/DIN gets a DTO with empty name and address, which the forms report as "does not exist".
    members = "".join("<d:%s>%s</d:%s>" % (k, escape(v), k) for k, v in fields if v is not None)
    return envelope('<%sResponse xmlns="%s"><%sReturn xmlns:d="%s">%s</%sReturn></%sResponse>'
                    % (name, PREFILL_NS, name, DTO_NS, members, name, name))


def prefill(data):
    name, ns, params = soap_call(data)
    mca = load("mca.json")
    if ns == PREFILL_NS and name == "getCompanyDetailsNew":
        c = mca["companies"].get(params.get("strCompanyID", "").upper())
        if c is None:
            return 200, prefill_answer(name, [("strCompanyName", ""), ("strCompanyAddressDetails", "")])
        return 200, prefill_answer(name, [("strCompanyName", c["strCompanyName"]),
                                          ("strCompanyAddressDetails", "\n".join(c["address"])),
                                          ("strPublicOrPrivate", c["strPublicOrPrivate"]),
                                          ("strState", c["strState"])])
    if ns == PREFILL_NS and name == "getForm32DINDetails":
        d = mca["directors"].get(params.get("strDIN", ""))
        if d is None:
            return 200, prefill_answer(name, [("strName", ""), ("strAddress", "")])
        return 200, prefill_answer(name, [(k, d.get(k)) for k in DIRECTOR_FIELDS])
    return 500, fault("Operation %s is not served by the stand-in" % name)


def registration(data):
    # Licence server: the registration is never confirmed.
    name, ns, _ = soap_call(data)
    if ns == TEMPURI_NS and name == "CheckLastRegistration":
        return 200, envelope('<CheckLastRegistrationResponse xmlns="%s"><CheckLastRegistrationResult>false'
                             '</CheckLastRegistrationResult></CheckLastRegistrationResponse>' % TEMPURI_NS)
    return 500, fault("Not registered")


PAGE_HEAD = ('<html><head><title>%s</title><meta http-equiv="Content-Type" content="text/html; charset=utf-8"></head>'
             '<body><div id="top"><h1>Member Search (stand-in; all members are fictitious)</h1></div><ul id="menu">'
             # 24 menu items, so that the member's name cell is element 64 under <html>, where frm_auditor
             # reads it (element.all(64), with element the first of document.all, <html>)
             + "".join('<li><a href="/locm.asp">Regional office %d</a></li>' % i for i in range(1, 25)) + '</ul>')


def icai_form(host):
    return (PAGE_HEAD % "Member Search" + '<div id="result"><form name="locm" method="post" action="http://%s/locm.asp">'
            '<input type="text" name="mrn" maxlength="6"><input type="submit" name="go" value="Search"></form></div>'
            '</body></html>' % escape(host, {'"': "&quot;"}))


def icai_result(mrn):
    mrn = mrn.strip()
    key = mrn.zfill(6) if mrn.isdigit() else mrn
    m = load("icai.json")["members"].get(key)
    if m is None:
        # Fewer than 65 elements under <html>: frm_auditor finds no element.all(64) and says there is no data.
        return (PAGE_HEAD % "Member Details" + '<div id="result"><h3>Member Details</h3>'
                '<span>No member found with membership number %s</span></div></body></html>' % escape(mrn))
    return (PAGE_HEAD % "Member Details" + '<div id="result"><h3>Member Details</h3><table border="1"><tbody>'
            '<tr><th>Membership No.</th><td>%s</td></tr><tr><th>Name</th><td>%s, %s</td></tr>'
            '<tr><th>City</th><td>%s</td></tr></tbody></table></div></body></html>'
            % (escape(key), escape(m["name"]), escape(m["qualification"]), escape(m["city"])))


class Handler(BaseHTTPRequestHandler):
    def answer(self, status, text, ctype):
        data = text if isinstance(text, bytes) else text.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_GET(self):
        url = urllib.parse.urlsplit(self.path)
        path = urllib.parse.unquote(url.path)
        if path.lower() == "/locm.asp":
            query = urllib.parse.parse_qs(url.query)
            if "mrn" in query:
                return self.answer(200, icai_result(query["mrn"][0]), "text/html; charset=utf-8")
            host = self.headers.get("Host") or "%s:%d" % self.server.server_address[:2]
            return self.answer(200, icai_form(host), "text/html; charset=utf-8")
        prefix = next((p for p in ("/LiveUpdate/", "/update/") if path.startswith(p)), None)
        if prefix:
            file = os.path.realpath(os.path.join(UPDATE_DIR, path[len(prefix):]))
            if file.startswith(os.path.realpath(UPDATE_DIR) + os.sep) and os.path.isfile(file):
                with open(file, "rb") as f:
                    return self.answer(200, f.read(), "text/xml")
        self.answer(404, "Not found", "text/plain")

    def do_POST(self):
        data = self.rfile.read(int(self.headers.get("Content-Length") or 0))
        path = urllib.parse.urlsplit(self.path).path
        if path.lower() == "/locm.asp":
            form = urllib.parse.parse_qs(data.decode("latin-1"))
            return self.answer(200, icai_result(form.get("mrn", [""])[0]), "text/html; charset=utf-8")
        services = {"/PrefillService": prefill, "/PrefillService/PrefillServiceService": prefill,
                    "/Service1.asmx": registration}
        if path not in services:
            return self.answer(404, "Not found", "text/plain")
        try:
            status, text = services[path](data)
        except (ET.ParseError, IndexError, AttributeError) as e:
            status, text = 500, fault("Bad request: %s" % e)
        self.answer(status, text, "text/xml; charset=utf-8")


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 8099
    ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()
