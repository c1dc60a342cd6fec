// Called by the player (HtmlPage.Window.CreateInstance) when enabledsilverlightbuttons
// asks for the page links to be removed.
function hidehtmllinks() {
    var links = document.getElementById("htmllinks");
    if (links) {
        links.style.display = "none";
    }
}
