/* Stand-in for the jQuery corner plugin, which no package registry serves: only the call the views make,
   $(selector).corner("style [corners] Npx"). It rounds the corners named (tl, tr, bl, br, top, bottom,
   left, right; all four when none is named) by the radius given (10px when none is) with CSS
   border-radius. Every style (round, bevel, ...) is drawn round; "keep" needs nothing, as the element's
   own border stays. */
(function ($) {
    var radii = { tl: "border-top-left-radius", tr: "border-top-right-radius", bl: "border-bottom-left-radius", br: "border-bottom-right-radius" };
    var sides = { top: ["tl", "tr"], bottom: ["bl", "br"], left: ["tl", "bl"], right: ["tr", "br"] };

    $.fn.corner = function (options) {
        var words = (options || "").toLowerCase().split(/\s+/), picked = [], css = {};
        var size = /(\d+)px/.exec(options || "");
        $.each(words, function (i, word) {
            if (radii[word]) picked.push(word);
            else if (sides[word]) picked = picked.concat(sides[word]);
        });
        $.each(picked.length ? picked : ["tl", "tr", "bl", "br"], function (i, corner) {
            css[radii[corner]] = (size ? size[1] : "10") + "px";
        });
        return this.css(css);
    };
})(jQuery);
