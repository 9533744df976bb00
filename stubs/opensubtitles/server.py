#!/usr/bin/env python3
"""Stand-in for the XML-RPC subtitle service (LogIn, SearchSubtitles, LogOut) on 127.0.0.1.

It serves the subtitle files (.srt, .sub) of a catalogue folder. A subtitle belongs to the video of
the folder whose name (without extension) starts its own name; its language is the three-letter part
before the extension ("Film.Name.eng.srt"), "eng" when there is none. A search by hash matches the
hash and size of the videos, computed here; a search by name matches every word of the query in the
subtitle's file name. Each hit downloads as a zip holding the subtitle file (GET /download/ID.zip)
and has a page (GET /subtitles/ID).

    python3 server.py CATALOGUE [--port 8765] [--user NAME --password SECRET]

With --user and --password, LogIn refuses any other account; without them every account is taken.
"""
import argparse, datetime, io, os, re, secrets, struct, sys, zipfile
from xmlrpc.server import SimpleXMLRPCServer, SimpleXMLRPCRequestHandler

VIDEO_EXTENSIONS = {".avi", ".mpg", ".mpeg", ".mkv", ".wmv", ".divx", ".mp4", ".vob", ".m2ts", ".mts"}
LANGUAGES = {"eng": ("English", "en"), "ell": ("Greek", "el"), "fre": ("French", "fr"), "ger": ("German", "de"),
             "spa": ("Spanish", "es"), "ita": ("Italian", "it"), "por": ("Portuguese", "pt"), "alb": ("Albanian", "sq")}


def movie_hash(path):
    """File size plus the 64-bit little-endian words of the first and last 64 KiB, as 16 hex digits."""
    size = os.path.getsize(path)
    total = size
    with open(path, "rb") as f:
        for start in (0, max(0, size - 65536)):
            f.seek(start)
            chunk = f.read(65536)
            chunk = chunk[: len(chunk) - len(chunk) % 8]
            total += sum(struct.unpack("<%dQ" % (len(chunk) // 8), chunk))
    return "%016x" % (total & 0xFFFFFFFFFFFFFFFF)


def words(text):
    return [w for w in re.split(r"[.\-_ +\[\]()]+", text.lower()) if w]


class Catalogue:
    def __init__(self, folder, base_url):
        self.folder, self.base_url = folder, base_url
        self.scan()

    def scan(self):
        """Reads the folder anew, so that files added while the service runs are found."""
        folder, self.subtitles = self.folder, {}
        names = sorted(os.listdir(folder))
        videos = [n for n in names if os.path.splitext(n)[1].lower() in VIDEO_EXTENSIONS]
        hashes = {v: (movie_hash(os.path.join(folder, v)), os.path.getsize(os.path.join(folder, v))) for v in videos}
        for number, name in enumerate(n for n in names if os.path.splitext(n)[1].lower() in (".srt", ".sub")):
            stem, ext = os.path.splitext(name)
            parts = stem.rsplit(".", 1)
            language = parts[1].lower() if len(parts) == 2 and parts[1].lower() in LANGUAGES else "eng"
            video = next((v for v in videos if name.lower().startswith(os.path.splitext(v)[0].lower())), None)
            self.subtitles[str(number + 1)] = dict(name=name, ext=ext[1:].lower(), language=language, video=video,
                                                   hash=hashes[video] if video else ("", 0))

    def result(self, sid, matched_by):
        s = self.subtitles[sid]
        path = os.path.join(self.folder, s["name"])
        movie = os.path.splitext(s["video"] or s["name"])[0]
        added = datetime.datetime.fromtimestamp(os.path.getmtime(path)).strftime("%Y-%m-%d %H:%M:%S")
        year = re.search(r"(19|20)\d\d", movie)
        language, iso = LANGUAGES[s["language"]]
        return {"MatchedBy": matched_by, "IDSubMovieFile": sid, "MovieHash": s["hash"][0],
                "MovieByteSize": str(s["hash"][1]), "MovieTimeMS": "0", "IDSubtitleFile": sid,
                "SubFileName": s["name"], "SubActualCD": "1", "SubSize": str(os.path.getsize(path)),
                "SubHash": "", "IDSubtitle": sid, "UserID": "0", "SubLanguageID": s["language"],
                "SubFormat": s["ext"], "SubSumCD": "1", "SubAuthorComment": "", "SubAddDate": added,
                "SubBad": "0", "SubRating": "0.0", "SubDownloadsCnt": "0", "MovieReleaseName": movie,
                "IDMovie": sid, "IDMovieImdb": "0", "MovieName": movie.replace(".", " "), "MovieNameEng": "",
                "MovieYear": year.group(0) if year else "", "MovieImdbRating": "0.0", "UserNickName": "",
                "ISO639": iso, "LanguageName": language, "SubComments": "0",
                "SubDownloadLink": "%s/download/%s.zip" % (self.base_url, sid),
                "ZipDownloadLink": "%s/download/%s.zip" % (self.base_url, sid),
                "SubtitlesLink": "%s/subtitles/%s" % (self.base_url, sid)}

    def search(self, criterion):
        wanted = {l.strip().lower() for l in str(criterion.get("sublanguageid", "")).split(",") if l.strip()}
        hits = []
        for sid, s in self.subtitles.items():
            if "all" not in wanted and s["language"] not in wanted:
                continue
            if criterion.get("moviehash") and s["video"] and s["hash"] == (criterion["moviehash"].lower(), int(criterion.get("moviebytesize") or 0)):
                hits.append(self.result(sid, "moviehash"))
            elif criterion.get("query") and set(words(criterion["query"])) <= set(words(os.path.splitext(s["name"])[0])):
                hits.append(self.result(sid, "fulltext"))
        return hits

    def zip(self, sid):
        data = io.BytesIO()
        with zipfile.ZipFile(data, "w") as z:
            z.write(os.path.join(self.folder, self.subtitles[sid]["name"]), self.subtitles[sid]["name"])
        return data.getvalue()


class Handler(SimpleXMLRPCRequestHandler):
    rpc_paths = ("/xml-rpc", "/")

    def do_GET(self):
        catalogue = self.server.catalogue
        m = re.fullmatch(r"/download/(\d+)\.zip|/subtitles/(\d+)", self.path)
        sid = m and (m.group(1) or m.group(2))
        if not sid or sid not in catalogue.subtitles:
            self.send_error(404)
            return
        if m.group(1):
            body, kind = catalogue.zip(sid), "application/zip"
        else:
            body, kind = ("<html><body><h1>%s</h1><a href=\"/download/%s.zip\">Download</a></body></html>"
                          % (catalogue.subtitles[sid]["name"], sid)).encode(), "text/html"
        self.send_response(200)
        self.send_header("Content-Type", kind)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


class Service:
    def __init__(self, catalogue, user, password):
        self.catalogue, self.user, self.password, self.tokens = catalogue, user, password, set()

    def LogIn(self, username, password, language, useragent):
        if self.user is not None and (username, password) != (self.user, self.password):
            return {"token": "", "status": "401 Unauthorized", "seconds": 0.0}
        token = secrets.token_hex(13)
        self.tokens.add(token)
        return {"token": token, "status": "200 OK", "seconds": 0.0}

    def LogOut(self, token):
        self.tokens.discard(token)
        print("LogOut", token, flush=True)
        return {"status": "200 OK", "seconds": 0.0}

    def SearchSubtitles(self, token, criteria):
        if token not in self.tokens:
            return {"status": "401 Unauthorized", "data": False, "seconds": 0.0}
        self.catalogue.scan()
        hits = [hit for c in criteria for hit in self.catalogue.search(c)]
        return {"status": "200 OK", "data": hits or False, "seconds": 0.0}


def main():
    parser = argparse.ArgumentParser(description="Local stand-in of the XML-RPC subtitle service.")
    parser.add_argument("catalogue")
    parser.add_argument("--port", type=int, default=8765)
    parser.add_argument("--user")
    parser.add_argument("--password", default="")
    args = parser.parse_args()
    server = SimpleXMLRPCServer(("127.0.0.1", args.port), requestHandler=Handler, logRequests=False, allow_none=True)
    server.catalogue = Catalogue(args.catalogue, "http://127.0.0.1:%d" % server.server_address[1])
    server.register_instance(Service(server.catalogue, args.user, args.password))
    print("Serving %d subtitles on http://127.0.0.1:%d/xml-rpc" % (len(server.catalogue.subtitles), server.server_address[1]), flush=True)
    server.serve_forever()


if __name__ == "__main__":
    sys.exit(main())
