<%
Set fs = CreateObject("Scripting.FileSystemObject")
Set f = fs.OpenTextFile(Server.MapPath("chatlog.txt"), 8, True)
f.WriteLine Server.HTMLEncode(Request.Form("line"))
f.Close
Response.Redirect "text.asp"
%>
