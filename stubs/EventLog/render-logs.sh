#!/usr/bin/env bash
# Renders the sample event-log templates: render-logs.sh TEMPLATE_DIR OUT_DIR SIDS_FILE (or source it, call render_logs).
# {{SID:name}} -> the SID from the line "name SID" of SIDS_FILE; {{TIME:-N}} -> UTC now minus N minutes, round-trip form.
render_logs() {
  local f text name sid n
  mkdir -p "$2"
  for f in "$1"/*.xml; do
    text=$(<"$f")
    while read -r name sid; do [ -n "$name" ] && text=${text//"{{SID:$name}}"/$sid}; done < "$3"
    while [[ $text =~ \{\{TIME:-([0-9]+)\}\} ]]; do
      n=${BASH_REMATCH[1]}
      text=${text//"{{TIME:-$n}}"/$(date -u -d "-$n minutes" +%Y-%m-%dT%H:%M:%S.0000000Z)}
    done
    printf '%s\n' "$text" > "$2/${f##*/}"
  done
}
if [[ ${BASH_SOURCE[0]} == "$0" ]]; then render_logs "$@"; fi
