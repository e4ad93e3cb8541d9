#!/usr/bin/env bash
# Checks the running site (scripts/start.sh): the login form and its charset, a wrong and a valid
# login (the licence is in force, so a valid login ends on Public/LimiteSesionesAlcanzado.aspx), and
# that the markup of every page compiles (a redirect or a run-time error of a page without its
# session is fine; a compilation or parser error is not).
set -uo pipefail
cd "$(dirname "$0")/.."
BASE=${ZALSANEX_URL:-http://127.0.0.1:${ZALSANEX_PORT:-8080}}
WEB=005_ZalsaNex/src
tmp=$(mktemp -d); trap 'rm -rf "$tmp"' EXIT
fallas=0

login() { # user password -> final URL; page in $tmp/resp.html
  local j=$tmp/cookies
  rm -f "$j"
  curl -s -c "$j" -b "$j" "$BASE/Login.aspx" -o "$tmp/form.html"
  local vs ev
  vs=$(grep -o 'id="__VIEWSTATE" value="[^"]*"' "$tmp/form.html" | sed 's/.*value="//;s/"$//')
  ev=$(grep -o 'id="__EVENTVALIDATION" value="[^"]*"' "$tmp/form.html" | sed 's/.*value="//;s/"$//')
  curl -s -L -c "$j" -b "$j" -o "$tmp/resp.html" -w "%{url_effective}" "$BASE/Login.aspx" \
    --data-urlencode "__VIEWSTATE=$vs" --data-urlencode "__EVENTVALIDATION=$ev" \
    --data-urlencode 'ctl00$ContenidoPrincipal$lgnLogin$UserName='"$1" \
    --data-urlencode 'ctl00$ContenidoPrincipal$lgnLogin$Password='"$2" \
    --data-urlencode 'ctl00$ContenidoPrincipal$lgnLogin$LoginButton=Ingresar'
}
ok() { echo "ok: $1"; }
mal() { echo "FALLA: $1"; fallas=$((fallas+1)); }

curl -s -D "$tmp/login.hdr" "$BASE/Login.aspx" -o "$tmp/login.html"
grep -q 'lgnLogin\$Password' "$tmp/login.html" && ok "Login.aspx shows the login form" || mal "Login.aspx has no login form"
ct=$(grep -i '^Content-Type:' "$tmp/login.hdr" | tr -d '\r')
case "$ct" in *charset=utf-8*) ok "Login.aspx comes as UTF-8 ($ct)";; *) mal "Login.aspx comes without charset=utf-8 ($ct)";; esac
login admin clave-equivocada >/dev/null
grep -q 'lblError' "$tmp/resp.html" && ok "a wrong password shows the login error" || mal "a wrong password does not show the login error"
url=$(login admin Admin2026)
case "$url" in */Public/LimiteSesionesAlcanzado.aspx) ok "a valid login ends on $url (licence in force)";; *) mal "a valid login ends on $url";; esac

n=0; malas=0
while IFS= read -r f; do
  n=$((n+1))
  curl -s -m 120 "$BASE/${f#$WEB/}" -o "$tmp/pagina.html"
  if grep -q -E 'Compilation Error|Parser Error|Error compiling' "$tmp/pagina.html"; then
    mal "${f#$WEB/} does not compile: $(sed -e 's/<[^>]*>//g' "$tmp/pagina.html" | grep -m1 -E 'error (CS|BC)[0-9]+|Parser Error Message' | tr -s ' ')"
    malas=$((malas+1))
  fi
done < <(find "$WEB" -name '*.aspx' -not -path '*/bin/*' -not -path '*/obj/*' | sort)
echo "$((n-malas)) of $n pages compile"
[ "$fallas" -eq 0 ]
