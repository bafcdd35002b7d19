#!/usr/bin/env python3
# Stand-in for the NTP servers ntp.nict.jp and time.windows.com, which can't be reached from here.
# Listens on UDP 127.0.0.1:123 (the names point there by a line in /etc/hosts) and answers each
# request with this machine's current time: the request's transmit stamp is copied into the reply's
# originate stamp, and the seconds since 1900 go into the receive and transmit stamps.
import socket
import struct
import time

NTP_EPOCH = 2208988800  # seconds from 1900-01-01 to 1970-01-01

sock = socket.socket(socket.AF_INET, socket.SOCK_DGRAM)
sock.bind(("127.0.0.1", 123))
while True:
    request, client = sock.recvfrom(512)
    if len(request) < 48:
        continue
    now = time.time() + NTP_EPOCH
    stamp = struct.pack(">II", int(now), int(now % 1 * 2**32))
    reply = bytearray(48)
    reply[0] = (request[0] & 0x38) | 4  # leap 0, the request's version, mode 4 (server)
    reply[1] = 1                         # stratum 1
    reply[24:32] = request[40:48]        # originate stamp
    reply[32:40] = stamp                 # receive stamp
    reply[40:48] = stamp                 # transmit stamp
    sock.sendto(reply, client)
