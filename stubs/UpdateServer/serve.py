#!/usr/bin/env python3
"""Stand-in for the update server that 003 (the updater) downloads from.

Packs a folder (a built 002) into package.zip, writes manifest.json with the fields the updater
parses (version, url, sha256) and serves both over HTTP on 127.0.0.1.

    python3 stubs/UpdateServer/serve.py FOLDER VERSION [--port 8089] [--wrong-sha]

The updater finds it through ManifestUrl=http://127.0.0.1:PORT/manifest.json in its exe.config.
"""
import argparse, functools, hashlib, http.server, json, os, shutil, tempfile

ap = argparse.ArgumentParser()
ap.add_argument("folder")
ap.add_argument("version")
ap.add_argument("--port", type=int, default=8089)
ap.add_argument("--wrong-sha", action="store_true", help="publish a sha256 that does not match the zip")
args = ap.parse_args()

root = tempfile.mkdtemp(prefix="altevel-update-")
zip_path = shutil.make_archive(os.path.join(root, "package"), "zip", args.folder)
with open(zip_path, "rb") as f:
    sha = hashlib.sha256(f.read()).hexdigest()
if args.wrong_sha:
    sha = "0" * 64
manifest = {"product": "AlteVel.DesktopSupport", "version": args.version,
            "url": f"http://127.0.0.1:{args.port}/package.zip", "sha256": sha}
with open(os.path.join(root, "manifest.json"), "w") as f:
    json.dump(manifest, f)

handler = functools.partial(http.server.SimpleHTTPRequestHandler, directory=root)
with http.server.ThreadingHTTPServer(("127.0.0.1", args.port), handler) as server:
    print(f"serving {args.version} on http://127.0.0.1:{args.port}/manifest.json", flush=True)
    server.serve_forever()
