<HTML><HEAD><TITLE>地図 (stand-in page: stubs/GameServer serves it)</TITLE></HEAD><BODY>
<TABLE><TR><TD>
<font color=#ffffff>MAP LOG</font><BR>
●・<font color=#ff9999>魏の曹操は許昌を攻略しました。</font>
●・<font color=#ffcc00>税金</font>で各武将に給与が支払われました。(1年1月)
</TD></TR>
<TR><TD>
<font color=#ffffff>史記</font><BR>
●・<font color=#99ccff><b>1年1月</b>魏が建国されました。</font>
●・<font color=#99ccff><b>1年2月</b>呉が建国されました。</font>
</TD></TR></TABLE>
</BODY></HTML>
