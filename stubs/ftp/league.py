# Stands in for the league's FTP server (Form4.ZALDERENServer, ftp://ftp.league-results.example):
# the FTP work is done by Debian's python3-pyftpdlib. It serves out/ (Kalender.json,
# Gegevens_Spelers.json, Minimum_TSP.json, read by Dialog18 and PloegenLijst) and takes the
# result uploads of Form4 into in/. The login is the user and password of Form4.UN and Form4.PW.
# The league data are made here, in the shapes the program reads: two divisions of four teams, their
# players with TSP and IDs, the minimums per division, and a calendar of competition (ZALDEREN) and
# cup (KVA) matches whose dates are counted from the program's match day (today, or yesterday
# before 7:00, as Dialog18 counts it), so that there is always a match on the day the program runs.
# The server takes only TLS (explicit FTPS, AUTH TLS), on the control and the data connections, with
# the certificate ROOT.crt and its key ROOT.key that stubs/services.sh makes.
# Usage: league.py ROOT [--serve]   (writes ROOT/out/*.json; with --serve also serves ROOT on :21)
import datetime, json, os, sys

USER, PASSWORD = "<ftp-user>", "<ftp-password>"

TEAMS = {  # Ploeg_ID: (Ploegnaam, Lokaal_Naam, division, [(Voornaam, Familienaam, TSP), ...])
    101: ("De Witte Bal", "Café De Kroon", "A", [
        ("Jan", "Peeters", 38), ("Luc", "Janssens", 44), ("Marc", "Maes", 52),
        ("Dirk", "Claes", 60), ("Koen", "Wouters", 66), ("Rik", "Goossens", 75)]),
    102: ("Keu Zuid", "Zaal Zuid", "A", [
        ("Patrick", "Mertens", 42), ("Geert", "Jacobs", 47), ("Eddy", "Willems", 55),
        ("Frank", "Hermans", 58), ("Guido", "Aerts", 70)]),
    103: ("'t Hoekske", "'t Hoekske", "A", [
        ("Willy", "Smets", 40), ("Roger", "Lambrechts", 46), ("Paul", "Dubois", 51),
        ("Erik", "Vermeulen", 63), ("Staf", "Bogaerts", 68), ("Jef", "Pauwels", 72),
        ("Mon", "Wuyts", 80)]),
    104: ("Carambole", "Sportcafé Carambole", "A", [
        ("Hugo", "De Smet", 41), ("Ivo", "Van Dyck", 49), ("Bart", "Leemans", 53),
        ("Nico", "Segers", 61), ("Tom", "Cools", 64)]),
    201: ("Biljartvrienden", "Het Wapen", "B", [
        ("Karel", "Lenaerts", 18), ("Jos", "Verlinden", 24), ("Ward", "Coppens", 29),
        ("Louis", "Michiels", 33), ("Fons", "Martens", 40)]),
    202: ("De Drie Banden", "Den Hoek", "B", [
        ("Gust", "Stevens", 21), ("Lode", "Verstraete", 26), ("Mil", "Thys", 31),
        ("Sus", "Hendrickx", 36), ("Bert", "Van Damme", 42), ("Pol", "Desmet", 47)]),
    203: ("Keu en Krijt", "De Molen", "B", [
        ("Cyriel", "Geerts", 20), ("Remi", "Roels", 27), ("Achiel", "Verbeke", 32),
        ("Tuur", "Nijs", 38)]),
    204: ("Sint-Jozef", "Parochiezaal", "B", [
        ("Miel", "De Backer", 19), ("Nand", "Wouters", 23), ("Door", "Celis", 30),
        ("Free", "Bosmans", 35), ("Leon", "Daems", 44)]),
}
MINIMUMS = {"A": (40, 45, 50, 55, 230), "B": (20, 25, 30, 35, 120)}  # Speler_1..4, KVA total
ROUNDS = [((0, 1), (2, 3)), ((0, 2), (1, 3)), ((0, 3), (1, 2))]  # round robin of four teams


def match_day():
    now = datetime.datetime.now()
    return (now - datetime.timedelta(days=1) if now.hour < 7 else now).date()


def league():
    day = match_day()
    start = datetime.date(day.year if day.month >= 9 else day.year - 1, 9, 1)
    week = (day - start).days // 7 + 1
    players, nr = [], 5000
    for pid, (name, venue, div, members) in TEAMS.items():
        for i, (first, last, tsp) in enumerate(members):
            players.append({"Ploeg_ID": pid, "Ploegnaam": name, "Voornaam": first, "Familienaam": last,
                            "TSP": tsp, "Speler_ID": pid * 100 + i + 1, "Lokaal_Naam": venue})
    calendar = []

    def add(kind, short, home, away, w, date):
        nonlocal nr
        nr += 1
        calendar.append({"Ontmoeting_ID": nr, "Ontmoeting_Thuisploeg_ID": home, "Ontmoeting_Uitploeg_ID": away,
                         "Ontmoeting_Speelweek": w, "Ontmoeting_Datum": date.strftime("%Y-%m-%d"),
                         "Competitie_Type": kind, "Competitie_Naam_Kort": short,
                         "Thuisploeg_Afdeling": TEAMS[home][2], "Uitploeg_Afdeling": TEAMS[away][2]})

    for w in range(max(1, week - 3), week + 4):
        date = day + datetime.timedelta(days=7 * (w - week))
        for div in "AB":
            ids = [p for p in TEAMS if TEAMS[p][2] == div]
            # The rounds are counted from the match day's week, so that the match day always has the
            # same matches (Keu Zuid at home against De Witte Bal) whatever week of the season it is.
            for a, b in ROUNDS[(w - week) % 3]:
                home, away = (ids[b], ids[a]) if ((w - week) // 3) % 2 == 0 else (ids[a], ids[b])
                # Division B plays the cup on match days of even weeks, its competition a day later.
                if div == "B" and w % 2 == week % 2:
                    add("KVA", "2", home, away, w, date)
                    add("ZALDEREN", div, home, away, w, date + datetime.timedelta(days=1))
                else:
                    add("ZALDEREN", div, home, away, w, date)
        # A cup round between the divisions, two days after the match day of odd weeks.
        if w % 2 != week % 2:
            add("KVA", "1", 101 + w % 4, 201 + (w + 1) % 4, w, date + datetime.timedelta(days=2))
    minimums = [{"Afdeling": d, "Speler_1": m[0], "Speler_2": m[1], "Speler_3": m[2], "Speler_4": m[3],
                 "KVA": m[4]} for d, m in MINIMUMS.items()]
    return {"Kalender.json": calendar, "Gegevens_Spelers.json": players, "Minimum_TSP.json": minimums}


def write(root):
    for sub in ("out", "in"):
        os.makedirs(os.path.join(root, sub), exist_ok=True)
    for name, rows in league().items():
        path = os.path.join(root, "out", name)
        with open(path + ".tmp", "w", encoding="utf-8") as f:
            json.dump(rows, f, ensure_ascii=False, indent=1)
        os.replace(path + ".tmp", path)


def serve(root):
    from pyftpdlib.authorizers import DummyAuthorizer
    from pyftpdlib.handlers import TLS_FTPHandler
    from pyftpdlib.servers import FTPServer
    authorizer = DummyAuthorizer()
    authorizer.add_user(USER, PASSWORD, root, perm="elr")
    authorizer.override_perm(USER, os.path.join(root, "in"), perm="elradfmwMT", recursive=True)
    handler = TLS_FTPHandler
    handler.authorizer = authorizer
    handler.certfile, handler.keyfile = root + ".crt", root + ".key"
    handler.tls_control_required = handler.tls_data_required = True
    FTPServer(("127.0.0.1", 21), handler).serve_forever()


if __name__ == "__main__":
    write(sys.argv[1])
    if "--serve" in sys.argv:
        serve(sys.argv[1])
