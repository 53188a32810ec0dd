#!/usr/bin/env bash
# Start: the same set-up as test.sh with the sample data, then serves the portal until Ctrl+C.
source "$(dirname "$0")/host/env.sh"
trap down EXIT
up || exit 1
echo "Users list: http://127.0.0.1:8089/admin/passwordresetportal/users/default.aspx"
echo "Press Ctrl+C to stop."
sleep infinity
