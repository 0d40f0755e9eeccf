#!/usr/bin/env python3
"""Stand-in for the update and map server (serveur-maj.example), which can't be had here.

Listens on 127.0.0.1; takes requests as a proxy receives them (absolute URL) as well as plain ones, and https
through a proxy's CONNECT tunnel, under the certificate for serveur-maj.example given by --certificat (made with
openssl where missing), which its clients trust.
Serves a folder: /sh2/... and /dc/... from its sh2/ and dc/; /<game>/log.tmp is computed from the
files under that game's folder. /multi/carte.php?pass=P&dd=N&ss=M writes multi/carte.sdf when P is
the password given and N and M are whole numbers.
"""
import argparse
import os
import ssl
import subprocess
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, unquote, urlsplit

JEUX = ("sh2", "dc")


def log_tmp(dossier_jeu):
    """One line a file: "<folder, with \\ and a trailing \\>","<name>",<sum of its bytes>,<size>."""
    lignes = []
    for racine, dossiers, fichiers in os.walk(dossier_jeu):
        dossiers.sort()
        relatif = os.path.relpath(racine, dossier_jeu)
        relatif = "" if relatif == "." else relatif.replace(os.sep, "\\") + "\\"
        for nom in sorted(fichiers):
            with open(os.path.join(racine, nom), "rb") as f:
                octets = f.read()
            lignes.append('"%s","%s",%d,%d\r\n' % (relatif, nom, sum(octets), len(octets)))
    return "".join(lignes).encode("latin-1")


def carte(dossier, mot_de_passe, requete):
    """Generates multi/carte.sdf; answers OK, or an error text and writes nothing."""
    q = {k: v[0] for k, v in parse_qs(requete).items()}
    dd, ss = q.get("dd", ""), q.get("ss", "")
    if q.get("pass") != mot_de_passe:
        return "Erreur: mot de passe incorrect"
    if not (dd.isdigit() and ss.isdigit()):
        return "Erreur: nombres de DD et de sous-marins invalides"
    os.makedirs(os.path.join(dossier, "multi"), exist_ok=True)
    with open(os.path.join(dossier, "multi", "carte.sdf"), "w") as f:
        f.write("Carte multijoueur\r\nDestroyers=%d\r\nSousMarins=%d\r\n" % (int(dd), int(ss)))
    return "OK"


def certificat(chemin):
    """The server's certificate for serveur-maj.example at chemin, its key at chemin + ".cle"; made where missing."""
    if not os.path.isfile(chemin):
        subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "30", "-subj",
                        "/CN=serveur-maj.example", "-addext", "subjectAltName=DNS:serveur-maj.example",
                        "-keyout", chemin + ".cle", "-out", chemin], check=True, capture_output=True)
    contexte = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    contexte.load_cert_chain(chemin, chemin + ".cle")
    return contexte


class Gestionnaire(BaseHTTPRequestHandler):
    def do_CONNECT(self):
        """A proxy's tunnel to serveur-maj.example:443: TLS, then the same requests as above."""
        self.send_response(200)
        self.end_headers()
        self.close_connection = True
        with self.server.tls.wrap_socket(self.connection, server_side=True) as tunnel:
            Gestionnaire(tunnel, self.client_address, self.server)

    def do_GET(self):
        url = urlsplit(self.path)
        chemin = unquote(url.path).replace("\\", "/")
        parties = [p for p in chemin.split("/") if p]
        if chemin == "/multi/carte.php":
            self.repondre(200, carte(self.server.dossier, self.server.mot_de_passe, url.query).encode())
        elif len(parties) == 2 and parties[0] in JEUX and parties[1] == "log.tmp":
            self.repondre(200, log_tmp(os.path.join(self.server.dossier, parties[0])))
        else:
            fichier = os.path.join(self.server.dossier, *parties)
            if ".." in parties or not parties or not os.path.isfile(fichier):
                self.repondre(404, b"introuvable")
            else:
                with open(fichier, "rb") as f:
                    self.repondre(200, f.read())

    def repondre(self, code, corps):
        self.send_response(code)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(corps)))
        self.end_headers()
        self.wfile.write(corps)


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument("--port", type=int, required=True)
    p.add_argument("--dossier", required=True, help="folder holding sh2/, dc/ and multi/")
    p.add_argument("--pass", dest="mot_de_passe", required=True, help="the map generator's password")
    p.add_argument("--certificat", required=True, help="the https certificate (PEM); made there where missing")
    a = p.parse_args()
    serveur = ThreadingHTTPServer(("127.0.0.1", a.port), Gestionnaire)
    serveur.dossier, serveur.mot_de_passe = os.path.abspath(a.dossier), a.mot_de_passe
    serveur.tls = certificat(a.certificat)
    serveur.serve_forever()


if __name__ == "__main__":
    main()
