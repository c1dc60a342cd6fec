// Called by the player (HtmlPage.Window.CreateInstance) when it plays the local copy
// stream_001.wmv: hands it the slide values that the studio wrote into thumbnails.js.
function localthumbnail_id() {
    var player = document.getElementById("SilverlightControl");
    player.Content.localthumblink.localthumblink(thumbnails, totalslides, startmarker, silverlightskin, enabledsilverlightbuttons, splashslide);
}

// Called by the player's details button for the local copy, with the page to open.
function loadexternalpage(page) {
    window.open(page, "_blank", "toolbar=0, menubar=0, resizable=1, scrollbars=1, width=560, height=500");
}
