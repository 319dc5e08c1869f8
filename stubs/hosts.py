#!/usr/bin/python3
"""Stand-in for the vendor's account service and MySQL dump service.

The program reaches it as its HTTP proxy (http_proxy=http://127.0.0.1:18080), so each request
arrives with its full address. talviralive_vb_backup_get_login_details.php looks the login up in
accounts.csv beside this file; mysql_dump/mysql_dump.php runs mysqldump with the host, user and
password it is given and answers with the SQL of the databases that user can see.
"""
import csv
import os
import subprocess
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit

ACCOUNTS = os.path.join(os.path.dirname(os.path.abspath(__file__)), "accounts.csv")
PORT = 18080


def login_details(query):
    with open(ACCOUNTS, newline="") as f:
        for row in csv.DictReader(f):
            if row["user_name"] == query.get("user_name") and row["password"] == query.get("user_password"):
                if row["active"] != "1":
                    return 200, "Not_Active"
                fields = ("db_server", "db_name", "db_user", "db_password", "ftp_host", "ftp_user", "ftp_password")
                return 200, ",".join(["OK"] + [row[f] for f in fields])
    return 200, "No_Record"


def mysql_dump(query):
    dump = subprocess.run(
        ["mysqldump", "--host=" + query.get("dbhost", ""), "--user=" + query.get("dbuser", ""),
         "--all-databases", "--no-tablespaces"],
        env=dict(os.environ, MYSQL_PWD=query.get("dbpwd", "")), capture_output=True, text=True)
    return (200, dump.stdout) if dump.returncode == 0 else (500, dump.stderr)


SERVICES = {
    "/talviralive_vb_backup_get_login_details.php": login_details,
    "/mysql_dump/mysql_dump.php": mysql_dump,
}


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        address = urlsplit(self.path)
        query = {k: v[0] for k, v in parse_qs(address.query).items()}
        service = SERVICES.get(address.path)
        status, text = service(query) if service else (404, "Not found")
        body = text.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


if __name__ == "__main__":
    ThreadingHTTPServer(("127.0.0.1", PORT), Handler).serve_forever()
