#!/usr/bin/env bash
# Starts the POP3 stand-in for the e-mail import (002 frmPOP3): Debian's dovecot (package
# dovecot-pop3d, .ci/run installs it) with stubs/pop3/dovecot.conf on 127.0.0.1:110, user "diary",
# password "diary", mailbox /var/mail/trzr/diary (Maildir: put message files into new/). Run as root.
set -eu
cd "$(dirname "$0")"
echo 'diary:{PLAIN}diary' > /etc/dovecot/trzr-users
mkdir -p /var/mail/trzr/diary/new /var/mail/trzr/diary/cur /var/mail/trzr/diary/tmp /run/dovecot-trzr
chown -R mail:mail /var/mail/trzr
conf=$(pwd)/pop3/dovecot.conf
pidf=/run/dovecot-trzr/master.pid
if [ -f $pidf ] && [ "$(cat /proc/"$(cat $pidf)"/comm 2>/dev/null)" = dovecot ] && dovecot -c "$conf" reload 2>/dev/null; then
  :
else
  rm -f $pidf
  dovecot -c "$conf"
fi
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/110) 2>/dev/null && exit 0; sleep 0.2; done
echo "pop3: dovecot did not start (see /var/log/dovecot-trzr.log)" >&2
exit 1
