#!/usr/bin/env bash
# Starts Powiadomienia SMS here on Linux: builds everything, starts the stand-ins from stubs/
# (SQL Server on 127.0.0.1:14330 with its data in run/sql, the GSM modem on run/ttyGSM), points the
# program at them in the registry as an installer would, and runs it with Mono (under Xvfb when
# there is no display). Closing the program stops the stand-ins.
set -e
cd "$(dirname "$0")"
dotnet build -c Release JKPowiadomieniaSMS.slnx -v q -nologo
. stubs/stubs.sh
RUN=$PWD/run
trap stubs_stop EXIT
stubs_start "$RUN" 14330 ttyGSM
BIN=$PWD/JK_Powiadomienia_SMS/bin/Release/net48

# The installer's registry values (HKEY_CURRENT_USER\Software\JK\Powiadomienia SMS); passwords go
# through JK_Kr. No licence key is written: the program runs as a demo.
csharp -r:"$BIN/JK_Biblioteka_1.dll" -r:System.Windows.Forms -e "
var k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(@\"Software\\JK\\Powiadomienia SMS\");
k.SetValue(\"Serwer_Nazwa\", \"127.0.0.1,14330\");
k.SetValue(\"Serwer_Baza\", \"CDN_Firma\");
k.SetValue(\"Serwer_Uzytkownik\", \"sa\");
k.SetValue(\"Serwer_Haslo\", JK_Biblioteka_1.Module_JK_Funkcje.JK_Kr(\"haslo\", true));
k.SetValue(\"COM_Port\", \"$RUN/ttyGSM\");
k.SetValue(\"COM_Bit_Danych\", \"8\");
k.SetValue(\"COM_Bit_Stop\", \"1\");
k.SetValue(\"COM_Parzystosc\", \"Brak\");
k.SetValue(\"COM_Szybkosc\", \"9600\");
k.SetValue(\"Nakladka_Operator\", \"ADMIN\");
k.SetValue(\"Nakladka_Haslo\", JK_Biblioteka_1.Module_JK_Funkcje.JK_Kr(\"haslo\", true));
k.Close();"

export ERP_KONTAKTY=$RUN/kontakty_crm.txt
cd "$BIN"
if [ -n "$DISPLAY" ]; then
  LD_PRELOAD=$PTYIOCTL mono JKPowiadomieniaSMS.exe
else
  xvfb-run -a -s "-screen 0 1280x1024x24" env LD_PRELOAD="$PTYIOCTL" mono JKPowiadomieniaSMS.exe
fi
