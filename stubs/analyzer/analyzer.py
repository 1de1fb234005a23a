"""Stand-in for the spectrum analyzer, which this machine lacks.

Used by IQAcquisition's SCPI link for testing. This is NOT the real
instrument: it only stores the values set commands give it, answers
queries with those values (or plain defaults), and prints every command.
"""
import argparse
import signal
import socketserver

DEFAULTS = {
    "FREQ:CENT": "1000000000",
    "FREQ:SPAN": "20000000",
    "IQ:BAND": "20000000",
    "IQ:SAMP": "SB1",
    "IQ:BITS": "I16",
    "DISP:WIND:TRAC:Y:SCAL:RLEV": "0",
    "POW:RF:ATT": "10",
    "POW:RF:ATT:AUTO": "1",
    "POW:RF:GAIN:STAT": "0",
    "IQ:PORT": "ETH",
    "IQ:TIME": "0",
    "IQ:SAMP:CAL:CONF": "0",
}

state = dict(DEFAULTS)
MODEL = "MS2090A"


def short_node(node):
    node = node.upper()
    if len(node) > 4:
        return node[:3] if node[3] in "AEIOU" else node[:4]
    return node


def normalise(header):
    nodes = [short_node(n) for n in header.strip().lstrip(":").split(":") if n]
    if nodes and nodes[0] == "SENS":
        nodes = nodes[1:]
    return ":".join(nodes)


def handle(cmd):
    """Return the reply line for a query, or None for a set/other command."""
    if cmd.startswith("*"):
        word = cmd.upper()
        if word.startswith("*IDN?"):
            return "StandIn,%s,000001,1.0" % MODEL
        if word.startswith("*RST"):
            state.clear()
            state.update(DEFAULTS)
        return "" if "?" in cmd else None
    if "?" in cmd:
        return state.get(normalise(cmd.split("?", 1)[0]), "")
    if " " not in cmd:  # e.g. MEAS:IQ:CAPT, :ABORT - accepted, not stored
        return None
    header, value = cmd.split(" ", 1)
    state[normalise(header)] = value
    return None


class Handler(socketserver.StreamRequestHandler):
    def handle(self):
        for raw in self.rfile:
            cmd = raw.decode("ascii", "replace").replace("\r", "").strip("\n")
            if not cmd.strip():
                continue
            print(cmd, flush=True)
            reply = handle(cmd.strip())
            if reply is not None:
                self.wfile.write((reply + "\n").encode("ascii", "replace"))
                self.wfile.flush()


class Server(socketserver.TCPServer):
    # One connection at a time, in the order they arrive: a set command is
    # stored before a later query on another connection is answered.
    allow_reuse_address = True


def main():
    global MODEL
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument("--host", default="127.0.0.1")
    p.add_argument("--port", type=int, default=9001)
    p.add_argument("--model", default="MS2090A")
    args = p.parse_args()
    MODEL = args.model
    # Ctrl-C / kill end it cleanly, even when started in the background.
    signal.signal(signal.SIGINT, signal.default_int_handler)
    signal.signal(signal.SIGTERM, signal.default_int_handler)
    with Server((args.host, args.port), Handler) as srv:
        print("analyzer stand-in (%s) on %s:%d" % (MODEL, args.host, args.port),
              flush=True)
        try:
            srv.serve_forever()
        except KeyboardInterrupt:
            pass


if __name__ == "__main__":
    main()
