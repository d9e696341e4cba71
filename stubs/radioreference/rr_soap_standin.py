#!/usr/bin/env python3
"""RadioReference SOAP web-service stand-in for the scanner-control program (001).

The real service cannot be had here. This small HTTP server answers, in the SOAP 1.1 rpc/encoded
shape that the generated client com/radioreference/api/RRWsdl deserialises (namespace
http://api.radioreference.com/soap2, a "return" part, soapenc arrays with arrayType, xsi:type on
every value), the operations the program's import screens call:

  getUserData getCountryList getCountryInfo getStateInfo getCountyInfo getAgencyInfo
  getSubcatFreqs getTrsDetails getTrsSites getTrsTalkgroupCats getTrsTalkgroups
  getTrsType getTrsFlavor getTrsVoice getZipcodeInfo fccGetCallsign fccGetRadioServiceCode
  fccGetProxCallsigns

Answers come from a data file (rr_data.json beside this file, or --data). Every call but
getCountryList carries authInfo: its username and password must match a user in the data file and
its appKey must not be empty, or the call gets the SOAP fault the client raises as SoapException;
calls other than getUserData also need the user's subscription (subExpireDate) not to have expired.
The app key is taken as the program sends it; nothing here reads or decodes it.

Start:  python3 stubs/radioreference/rr_soap_standin.py --address 127.0.0.1 --port 8081
The program's URL setting (My.Settings ProScan_com_radioreference_api_RRWsdl) then points at
http://127.0.0.1:8081/soap2/index.php (any path is answered).
"""

import argparse
import datetime
import json
import math
import os
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from xml.sax.saxutils import escape

NS = "http://api.radioreference.com/soap2"
SOAP_ENV = "http://schemas.xmlsoap.org/soap/envelope/"
SOAP_ENC = "http://schemas.xmlsoap.org/soap/encoding/"
XSI = "http://www.w3.org/2001/XMLSchema-instance"

# Members of each returned type, in the client's order, with their XML Schema types ("X[]" is an
# array of X). Taken from the client classes in com/radioreference/api.
TYPES = {
    "UserInfo": "username:string subExpireDate:string",
    "Country": "coid:int countryName:string countryCode:string",
    "State": "stid:int stateName:string stateCode:string",
    "County": "ctid:int countyName:string countyHeader:string",
    "Agency": "aid:int aName:string aType:int",
    "TrsListDef": "sid:int sName:string sType:int sFlavor:int sVoice:int sCity:string lastUpdated:dateTime",
    "CountryInfo": "coid:int countryName:string countryCode:string agencyList:Agency[] stateList:State[]",
    "StateInfo": "stid:int stateName:string stateEntityType:string trsList:TrsListDef[] agencyList:Agency[] "
                 "countyList:County[]",
    "Rectangle": "nw_lat:decimal nw_lon:decimal se_lat:decimal se_lon:decimal",
    "sid": "sid:int",
    "subcat": "scid:int scName:string lat:decimal lon:decimal range:decimal rectangles:Rectangle[] sids:sid[]",
    "cat": "cid:int cName:string subcats:subcat[]",
    "CountyInfo": "ctid:int countyName:string countyHeader:string stid:int fips:string lastUpdated:dateTime "
                  "lat:decimal lon:decimal range:decimal rectangles:Rectangle[] cats:cat[] trsList:TrsListDef[] "
                  "agencyList:Agency[]",
    "AgencyInfo": "aid:int agencyName:string agencyType:string ctid:int stid:int lat:decimal lon:decimal "
                  "range:decimal rectangles:Rectangle[] lastUpdated:dateTime cats:cat[]",
    "tag": "tagId:int tagDescr:string",
    "freq": "fid:int out:decimal in:decimal callsign:string descr:string alpha:string tone:string "
            "colorCode:string tg:string slot:string mode:string enc:int class:string tags:tag[] scid:int "
            "sort:int lastUpdated:dateTime",
    "ctid": "ctid:int",
    "stid": "stid:int",
    "trsSysidDef": "sysid:string ct:string wacn:string model:string",
    "trsBandplanDef": "base:string spacing:string offset:string",
    "TrsFleetmap": "b0:string b1:string b2:string b3:string b4:string b5:string b6:string b7:string",
    "Trs": "sName:string sType:int sFlavor:int sVoice:int sCity:string sCounty:ctid[] sState:stid[] "
           "sCountry:string lat:decimal lon:decimal range:decimal rectangles:Rectangle[] lastUpdated:dateTime "
           "sysid:trsSysidDef[] bandplan:trsBandplanDef[] fleetmap:TrsFleetmap",
    "TrsSiteLicense": "license:string",
    "TrsSiteFreq": "lcn:int freq:decimal use:string colorCode:string ch_id:string",
    "TrsSite": "siteId:int sid:int siteNumber:int siteDescr:string zoneNumber:int zoneDescr:string rfss:int "
               "nac:string ran:int siteNeighbors:string siteLocation:string siteCtid:int siteCt:string "
               "siteModulation:string siteNotes:string lat:decimal lon:decimal range:decimal "
               "rectangles:Rectangle[] splinter:int rebanded:int tdma_cc:int siteLicenses:TrsSiteLicense[] "
               "siteFreqs:TrsSiteFreq[] bandplan:trsBandplanDef[]",
    "TalkgroupCat": "tgCid:int sid:int tgCname:string tgSort:int tgSortBy:int lat:decimal lon:decimal "
                    "range:decimal rectangles:Rectangle[] lastUpdated:dateTime",
    "Talkgroup": "tgId:int tgDec:int tgSubfleet:string tgLtr:boolean tgSlot:string tgDescr:string "
                 "tgAlpha:string tgMode:string enc:int tags:tag[] tgCid:int tgSort:int tgDate:dateTime",
    "trsTypeDef": "sType:int sTypeDescr:string",
    "trsFlavorDef": "sType:int sFlavor:int sFlavorDescr:string",
    "trsVoiceDef": "sType:int sVoice:int sVoiceDescr:string",
    "ZipInfo": "zipCode:int lat:string lon:string city:string stid:int ctid:int",
    "fccLocation": "locationNumber:int towerId:string type:string antennaHeight:decimal structureHeight:decimal "
                   "elevation:decimal address:string lat:decimal lon:decimal city:string county:string state:string",
    "fccFrequency": "locationNumber:int frequency:decimal emission:string class:string power:decimal mobiles:int "
                    "pagers:int",
    "fccCallsignDetails": "licensee:string callsign:string status:string grantDate:string radioService:string "
                          "notes:string locations:fccLocation[] frequencies:fccFrequency[]",
    "fccRadioServiceCode": "code:string description:string",
    "proxCallsignResult": "callsign:string licensee:string lat:decimal lon:decimal distance:decimal",
}
TYPES = {name: [tuple(m.split(":")) for m in members.split()] for name, members in TYPES.items()}

PRIMITIVES = {"int", "string", "decimal", "dateTime", "boolean"}


class Fault(Exception):
    """A SOAP fault: the client throws it as SoapException with this message."""


def encode(name, xsd_type, value):
    """One SOAP-encoded element named name holding value of xsd_type."""
    if value is None:
        return '<%s xsi:nil="true"/>' % name
    if xsd_type.endswith("[]"):
        item = xsd_type[:-2]
        prefix = "xsd" if item in PRIMITIVES else "ns1"
        inner = "".join(encode("item", item, v) for v in value)
        return '<%s xsi:type="SOAP-ENC:Array" SOAP-ENC:arrayType="%s:%s[%d]">%s</%s>' % (
            name, prefix, item, len(value), inner, name)
    if xsd_type in PRIMITIVES:
        if xsd_type == "boolean":
            text = "true" if value else "false"
        else:
            text = str(value)
        return '<%s xsi:type="xsd:%s">%s</%s>' % (name, xsd_type, escape(text), name)
    inner = "".join(encode(member, member_type, value[member])
                    for member, member_type in TYPES[xsd_type] if member in value)
    return '<%s xsi:type="ns1:%s">%s</%s>' % (name, xsd_type, inner, name)


def envelope(body):
    return ('<?xml version="1.0" encoding="UTF-8"?>'
            '<SOAP-ENV:Envelope xmlns:SOAP-ENV="%s" xmlns:ns1="%s" '
            'xmlns:xsd="http://www.w3.org/2001/XMLSchema" xmlns:xsi="%s" xmlns:SOAP-ENC="%s" '
            'SOAP-ENV:encodingStyle="%s"><SOAP-ENV:Body>%s</SOAP-ENV:Body></SOAP-ENV:Envelope>'
            % (SOAP_ENV, NS, XSI, SOAP_ENC, SOAP_ENC, body))


def fault_envelope(message, code="SOAP-ENV:Client"):
    return envelope("<SOAP-ENV:Fault><faultcode>%s</faultcode><faultstring>%s</faultstring>"
                    "</SOAP-ENV:Fault>" % (code, escape(message)))


def local(tag):
    return tag.rsplit("}", 1)[-1]


def read_call(xml_bytes):
    """Return (operation name, {parameter: element}) from an rpc/encoded request, following href="#id"."""
    root = ET.fromstring(xml_bytes)
    body = next(child for child in root if local(child.tag) == "Body")
    by_id = {el.get("id"): el for el in body.iter() if el.get("id")}
    call = next(child for child in body if child.get("id") is None)

    def resolve(el):
        href = el.get("href")
        return by_id.get(href[1:], el) if href and href.startswith("#") else el

    params = {local(child.tag): resolve(child) for child in call}
    return local(call.tag), params, resolve


class Service:
    def __init__(self, data):
        self.d = data

    # ------------------------------------------------------------ helpers

    def one(self, table, key, value, what):
        for row in self.d[table]:
            if row[key] == value:
                return row
        raise Fault("Invalid %s" % what)

    def check_user(self, auth):
        if auth is None:
            raise Fault("Missing authentication")
        fields = {local(child.tag): (child.text or "") for child in auth}
        if not fields.get("appKey"):
            raise Fault("Invalid Application Key")
        for user in self.d["users"]:
            if user["username"] == fields.get("username") and user["password"] == fields.get("password"):
                return user
        raise Fault("Invalid Username or Password")

    @staticmethod
    def check_subscription(user):
        """Data calls need a subscription that has not expired (subExpireDate is MM-DD-YYYY)."""
        month, day, year = (int(part) for part in user["subExpireDate"].split("-"))
        if datetime.date(year, month, day) < datetime.date.today():
            raise Fault("Subscription Expired")

    def trs_list(self, systems):
        return [{k: s[k] for k in ("sid", "sName", "sType", "sFlavor", "sVoice", "sCity", "lastUpdated")}
                for s in systems]

    def agency_list(self, agencies):
        return [{"aid": a["aid"], "aName": a["agencyName"], "aType": a["aType"]} for a in agencies]

    # ------------------------------------------------------------ operations

    def getUserData(self, user):
        return "UserInfo", {"username": user["username"], "subExpireDate": user["subExpireDate"]}

    def getCountryList(self):
        return "Country[]", [{k: c[k] for k in ("coid", "countryName", "countryCode")} for c in self.d["countries"]]

    def getCountryInfo(self, coid):
        country = next((c for c in self.d["countries"] if c["coid"] == coid), None)
        if country is None:
            return "CountryInfo", {"coid": coid, "agencyList": [], "stateList": []}
        states = [s for s in self.d["states"] if s["coid"] == coid]
        agencies = [a for a in self.d["agencies"] if a["coid"] == coid and not a["stid"]]
        return "CountryInfo", dict(
            {k: country[k] for k in ("coid", "countryName", "countryCode")},
            agencyList=self.agency_list(agencies),
            stateList=[{k: s[k] for k in ("stid", "stateName", "stateCode")} for s in states])

    def getStateInfo(self, stid):
        state = self.one("states", "stid", stid, "State ID")
        return "StateInfo", {
            "stid": stid, "stateName": state["stateName"], "stateEntityType": state["stateEntityType"],
            "trsList": self.trs_list([s for s in self.d["systems"] if s["stid"] == stid and not s["ctid"]]),
            "agencyList": self.agency_list([a for a in self.d["agencies"] if a["stid"] == stid and not a["ctid"]]),
            "countyList": [{k: c[k] for k in ("ctid", "countyName", "countyHeader")}
                           for c in self.d["counties"] if c["stid"] == stid]}

    def getCountyInfo(self, ctid):
        county = self.one("counties", "ctid", ctid, "County ID")
        info = {k: county[k] for k in ("ctid", "countyName", "countyHeader", "stid", "fips", "lastUpdated",
                                       "lat", "lon", "range", "cats")}
        info["rectangles"] = []
        info["trsList"] = self.trs_list([s for s in self.d["systems"] if s["ctid"] == ctid])
        info["agencyList"] = self.agency_list([a for a in self.d["agencies"] if a["ctid"] == ctid])
        return "CountyInfo", info

    def getAgencyInfo(self, aid):
        agency = self.one("agencies", "aid", aid, "Agency ID")
        info = {k: agency[k] for k in ("aid", "agencyName", "agencyType", "ctid", "stid", "lat", "lon", "range",
                                       "lastUpdated", "cats")}
        info["rectangles"] = []
        return "AgencyInfo", info

    def getSubcatFreqs(self, scid):
        return "freq[]", [f for f in self.d["freqs"] if f["scid"] == scid]

    def system(self, sid):
        return self.one("systems", "sid", sid, "System ID")

    def getTrsDetails(self, sid):
        s = self.system(sid)
        trs = {k: s[k] for k in ("sName", "sType", "sFlavor", "sVoice", "sCity", "sCountry", "lat", "lon", "range",
                                 "lastUpdated", "sysid", "bandplan", "fleetmap")}
        trs["sCounty"] = [{"ctid": s["ctid"]}] if s["ctid"] else []
        trs["sState"] = [{"stid": s["stid"]}]
        trs["rectangles"] = []
        return "Trs", trs

    def getTrsSites(self, sid):
        return "TrsSite[]", [dict(site, sid=sid, rectangles=[]) for site in self.system(sid)["sites"]]

    def getTrsTalkgroupCats(self, sid):
        return "TalkgroupCat[]", [dict(cat, sid=sid, rectangles=[]) for cat in self.system(sid)["talkgroupCats"]]

    def getTrsTalkgroups(self, sid, tgCid, tgTag, tgDec):
        groups = self.system(sid)["talkgroups"]
        if tgCid:
            groups = [g for g in groups if g["tgCid"] == tgCid]
        if tgTag:
            groups = [g for g in groups if any(t["tagId"] == tgTag for t in g["tags"])]
        if tgDec:
            groups = [g for g in groups if g["tgDec"] == tgDec]
        return "Talkgroup[]", groups

    def definitions(self, table, key, type_name, wanted):
        """Type, flavor or voice definitions with this id; Nothing (nil) when there is none."""
        return type_name, [r for r in self.d[table] if r[key] == wanted] or None

    def getTrsType(self, id):
        return self.definitions("trsTypes", "sType", "trsTypeDef[]", id)

    def getTrsFlavor(self, id):
        return self.definitions("trsFlavors", "sFlavor", "trsFlavorDef[]", id)

    def getTrsVoice(self, id):
        return self.definitions("trsVoices", "sVoice", "trsVoiceDef[]", id)

    def getZipcodeInfo(self, zipcode):
        return "ZipInfo", self.one("zipcodes", "zipCode", zipcode, "Zipcode")

    def fccGetCallsign(self, callsign):
        return "fccCallsignDetails", self.one("callsigns", "callsign", callsign.strip().upper(), "Callsign")

    def fccGetRadioServiceCode(self, code):
        return "fccRadioServiceCode[]", [c for c in self.d["radioServiceCodes"] if not code or c["code"] == code]

    def fccGetProxCallsigns(self, lat, lon, range, unit):
        radius = {"m": 3958.8, "k": 6371.0, "n": 3440.1}.get(unit)
        if radius is None:
            raise Fault("Invalid unit")
        out = []
        for details in self.d["callsigns"]:
            for loc in details["locations"]:
                p1, p2 = math.radians(lat), math.radians(loc["lat"])
                dp, dl = p2 - p1, math.radians(loc["lon"] - lon)
                a = math.sin(dp / 2) ** 2 + math.cos(p1) * math.cos(p2) * math.sin(dl / 2) ** 2
                distance = 2 * radius * math.asin(math.sqrt(a))
                if distance <= range:
                    out.append({"callsign": details["callsign"], "licensee": details["licensee"],
                                "lat": loc["lat"], "lon": loc["lon"], "distance": round(distance, 2)})
                    break
        return "proxCallsignResult[]", sorted(out, key=lambda r: r["distance"])


# Parameters of each operation, after authInfo is taken off, with how to read each one.
OPERATIONS = {
    "getUserData": [], "getCountryList": [], "getCountryInfo": [("coid", int)], "getStateInfo": [("stid", int)],
    "getCountyInfo": [("ctid", int)], "getAgencyInfo": [("aid", int)], "getSubcatFreqs": [("scid", int)],
    "getTrsDetails": [("sid", int)], "getTrsSites": [("sid", int)], "getTrsTalkgroupCats": [("sid", int)],
    "getTrsTalkgroups": [("sid", int), ("tgCid", int), ("tgTag", int), ("tgDec", int)],
    "getTrsType": [("id", int)], "getTrsFlavor": [("id", int)], "getTrsVoice": [("id", int)],
    "getZipcodeInfo": [("zipcode", int)], "fccGetCallsign": [("callsign", str)],
    "fccGetRadioServiceCode": [("code", str)],
    "fccGetProxCallsigns": [("lat", float), ("lon", float), ("range", float), ("unit", str)],
}


def answer(service, request_bytes):
    """Return (HTTP status, SOAP envelope) for one request."""
    try:
        name, params, _ = read_call(request_bytes)
    except (ET.ParseError, StopIteration):
        return 500, fault_envelope("Malformed SOAP request")
    if name not in OPERATIONS:
        return 500, fault_envelope("Procedure '%s' not present" % name, "SOAP-ENV:Server")
    try:
        args = []
        if name != "getCountryList":
            user = service.check_user(params.get("authInfo"))
            if name == "getUserData":
                args.append(user)
            else:
                service.check_subscription(user)
        for pname, kind in OPERATIONS[name]:
            text = (params[pname].text or "").strip() if pname in params else ""
            args.append(kind(text) if kind is str else kind(text or 0))
        type_name, value = getattr(service, name)(*args)
    except Fault as fault:
        return 500, fault_envelope(str(fault))
    except ValueError as error:
        return 500, fault_envelope("Invalid parameter: %s" % error)
    return 200, envelope('<ns1:%sResponse>%s</ns1:%sResponse>' % (name, encode("return", type_name, value), name))


def main():
    parser = argparse.ArgumentParser(description="RadioReference SOAP web-service stand-in.")
    parser.add_argument("--address", default="127.0.0.1")
    parser.add_argument("--port", type=int, default=8081)
    parser.add_argument("--data", default=os.path.join(os.path.dirname(os.path.abspath(__file__)), "rr_data.json"))
    parser.add_argument("--verbose", action="store_true", help="print every request and reply")
    args = parser.parse_args()
    with open(args.data, encoding="utf-8") as f:
        service = Service(json.load(f))

    class Handler(BaseHTTPRequestHandler):
        def do_POST(self):
            body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
            status, reply = answer(service, body)
            if args.verbose:
                print(body.decode("utf-8", "replace"), "\n->", status, reply, flush=True)
            raw = reply.encode("utf-8")
            self.send_response(status)
            self.send_header("Content-Type", "text/xml; charset=utf-8")
            self.send_header("Content-Length", str(len(raw)))
            self.end_headers()
            self.wfile.write(raw)

        def log_message(self, fmt, *a):
            if args.verbose:
                BaseHTTPRequestHandler.log_message(self, fmt, *a)

    print("RadioReference stand-in on http://%s:%d/soap2/index.php" % (args.address, args.port), flush=True)
    ThreadingHTTPServer((args.address, args.port), Handler).serve_forever()


if __name__ == "__main__":
    main()
