<HTML><HEAD><TITLE>ログイン (stand-in page: stubs/GameServer serves it)</TITLE></HEAD><BODY>
<TABLE><TR><TD>ログイン中の武将</TD></TR>
<TR><TD><a title="魏"><font color=#ff0000>●</font>曹操 &nbsp;</a><a title="魏"><font color=#ff0000>●</font>許褚 &nbsp;</a>
<a title="呉"><font color=#00ff00>●</font>周瑜 &nbsp;</a>
<a title="国"><font color=#999999>●</font>張三 &nbsp;</a>
</TD></TR></TABLE>
</BODY></HTML>
