<HTML><HEAD><TITLE>武将ランキング (stand-in page: stubs/GameServer serves it)</TITLE></HEAD><BODY>
<TABLE border=1 width=60%><TBODY><TR><TD bgcolor=#990000><font color=#ffffff><B>魏</font></B></TD></TR>
<TR><TD>
君主：曹操
</TD></TR>
<TR><TD>所属武将
<TR><TD>曹操(45) 夏侯惇(12) 許褚(8)
</TBODY></TABLE>
<TABLE border=1 width=60%><TBODY><TR><TD bgcolor=#009900><font color=#ffffff><B>呉</font></B></TD></TR>
<TR><TD>
君主：孫権
</TD></TR>
<TR><TD>所属武将
<TR><TD>孫権(40) 周瑜(30)
</TBODY></TABLE>
<TABLE border=1 width=60%><TBODY><TR><TD bgcolor=#666666><font color=#ffffff><B>無所属国</font></B></TD></TR>
<TR><TD>
無所属の武将
<TR><TD>張三 李四 
</TBODY></TABLE>
</BODY></HTML>
