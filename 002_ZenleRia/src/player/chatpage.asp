<% Response.Redirect "chatpage.html" %>
