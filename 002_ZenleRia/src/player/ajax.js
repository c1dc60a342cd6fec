setInterval(function () { document.getElementById("log").src = "text.asp"; }, 5000);
