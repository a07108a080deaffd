// Drag and drop of dockable objects. The manager renders the settings and calls RadDock.init;
// after each drop the layout goes into the manager's hidden field, in the format that
// RadDockingManager.LoadState reads: "object=zone" or "object=@left,top", separated by ';'.
var RadDock = {
	Floating: 1,
	Docked: 2,

	init: function (settings) {
		var self = this;
		this.settings = settings;
		this.field = document.getElementById(settings.field);
		this.zones = {};
		this.objects = {};
		for (var i = 0; i < settings.zones.length; i++) {
			this.zones[settings.zones[i].id] = settings.zones[i];
		}
		for (var j = 0; j < settings.objects.length; j++) {
			var info = settings.objects[j];
			var element = document.getElementById(info.id);
			if (!element) {
				continue;
			}
			this.objects[info.id] = info;
			var handles = element.querySelectorAll("td.RadDockGrip");
			var titleBar = document.getElementById(info.id + "_TitleBar");
			for (var k = 0; k <= handles.length; k++) {
				var handle = (k < handles.length) ? handles[k] : titleBar;
				if (handle) {
					handle.onmousedown = (function (id) {
						return function (e) { return self.start(e || window.event, id); };
					})(info.id);
				}
			}
		}
	},

	// The zone the object is docked in, or null while it floats.
	zoneOf: function (element) {
		var parent = element.parentNode;
		return (parent && parent.id && this.zones[parent.id]) ? this.zones[parent.id] : null;
	},

	canDrag: function (element) {
		var zone = this.zoneOf(element);
		return this.settings.enabled && this.objects[element.id].mode != 0 && (!zone || zone.enabled);
	},

	start: function (e, id) {
		var target = e.target || e.srcElement;
		var element = document.getElementById(id);
		if (target.tagName == "INPUT" || !this.canDrag(element)) {
			return true;
		}
		var rect = element.getBoundingClientRect();
		var drag = this.drag = {
			element: element,
			info: this.objects[id],
			x: e.clientX,
			y: e.clientY,
			moved: element
		};
		if (!this.settings.content) {
			drag.moved = this.box("RadDockOutline", rect);
			drag.moved.style.border = "2px dashed #666";
		}
		else {
			element.style.position = element.style.position || "relative";
			element.style.zIndex = 1000;
		}
		if (this.settings.tooltip) {
			drag.tip = this.box("RadDockToolTip", null);
			drag.tip.style.cssText += ";background:#ffffe1;border:1px solid #888;padding:2px 4px;font:12px sans-serif";
		}
		var self = this;
		document.onmousemove = function (ev) { self.move(ev || window.event); return false; };
		document.onmouseup = function (ev) { self.drop(ev || window.event); return false; };
		this.move(e);
		return false;
	},

	// An absolutely placed box over the page: the outline or the tooltip.
	box: function (className, rect) {
		var box = document.createElement("div");
		box.className = className;
		box.style.position = "absolute";
		box.style.zIndex = 1001;
		if (rect) {
			box.style.width = (rect.right - rect.left - 4) + "px";
			box.style.height = (rect.bottom - rect.top - 4) + "px";
			this.place(box, rect.left + this.scroll("X"), rect.top + this.scroll("Y"));
		}
		document.body.appendChild(box);
		return box;
	},

	scroll: function (axis) {
		return window["page" + axis + "Offset"] || 0;
	},

	place: function (element, left, top) {
		element.style.left = Math.round(left) + "px";
		element.style.top = Math.round(top) + "px";
	},

	translate: function (element, dx, dy) {
		element.style.transform = (dx || dy) ? "translate(" + Math.round(dx) + "px," + Math.round(dy) + "px)" : "";
	},

	move: function (e) {
		var drag = this.drag;
		var dx = e.clientX - drag.x;
		var dy = e.clientY - drag.y;
		if (drag.moved == drag.element) {
			this.translate(drag.element, dx, dy);
		}
		else {
			if (drag.left == null) {
				drag.left = parseInt(drag.moved.style.left, 10);
				drag.top = parseInt(drag.moved.style.top, 10);
			}
			this.place(drag.moved, drag.left + dx, drag.top + dy);
		}
		if (drag.tip) {
			var target = this.target(e);
			var where = target.zone ? "dock in " + target.zone.name : (target.floats ? "float here" : "back to its place");
			drag.tip.innerHTML = "";
			drag.tip.appendChild(document.createTextNode(drag.info.text + ": " + where));
			this.place(drag.tip, e.clientX + this.scroll("X") + 12, e.clientY + this.scroll("Y") + 16);
		}
	},

	// Where a drop at the pointer would put the dragged object.
	target: function (e) {
		var info = this.drag.info;
		for (var id in this.zones) {
			var element = document.getElementById(id);
			var rect = element ? element.getBoundingClientRect() : null;
			if (rect && e.clientX >= rect.left && e.clientX < rect.right && e.clientY >= rect.top && e.clientY < rect.bottom) {
				var zone = this.zones[id];
				var allowed = info.allowed.length == 0;
				for (var i = 0; i < info.allowed.length; i++) {
					allowed = allowed || info.allowed[i] == id;
				}
				return ((info.mode & this.Docked) && zone.enabled && allowed) ? { zone: zone, element: element } : {};
			}
		}
		return { floats: (info.mode & this.Floating) != 0 };
	},

	// The object in the zone before which a drop at the pointer inserts, or null for the end.
	before: function (zoneElement, zone, e) {
		for (var child = zoneElement.firstChild; child; child = child.nextSibling) {
			if (child.nodeType == 1 && child != this.drag.element && this.objects[child.id]) {
				var rect = child.getBoundingClientRect();
				if (zone.horizontal ? e.clientX < (rect.left + rect.right) / 2 : e.clientY < (rect.top + rect.bottom) / 2) {
					return child;
				}
			}
		}
		return null;
	},

	drop: function (e) {
		var drag = this.drag;
		var element = drag.element;
		var target = this.target(e);
		var from = drag.moved.getBoundingClientRect();
		document.onmousemove = document.onmouseup = null;
		if (drag.tip) {
			drag.tip.parentNode.removeChild(drag.tip);
		}
		if (drag.moved != element) {
			drag.moved.parentNode.removeChild(drag.moved);
		}
		this.translate(element, 0, 0);
		element.style.zIndex = "";
		if (target.zone) {
			target.element.insertBefore(element, this.before(target.element, target.zone, e));
			element.style.position = element.style.left = element.style.top = "";
		}
		else if (target.floats) {
			this.field.form.appendChild(element);
			element.style.position = "absolute";
			this.place(element, from.left + this.scroll("X"), from.top + this.scroll("Y"));
		}
		else if (element.style.position == "relative") {
			element.style.position = "";
		}
		this.drag = null;
		this.field.value = this.layout();
		this.glide(element, from);
	},

	// The object glides from where it was dropped to its place, or jumps there.
	glide: function (element, from) {
		var to = element.getBoundingClientRect();
		var dx = from.left - to.left;
		var dy = from.top - to.top;
		var steps = Math.max(1, Math.round(this.settings.duration * 1000 / Math.max(1, this.settings.rate)));
		if (!this.settings.effects || (!dx && !dy)) {
			return;
		}
		var self = this;
		var step = 0;
		this.translate(element, dx, dy);
		var timer = setInterval(function () {
			step++;
			self.translate(element, dx * (1 - step / steps), dy * (1 - step / steps));
			if (step >= steps) {
				clearInterval(timer);
			}
		}, this.settings.rate);
	},

	layout: function () {
		var entries = [];
		for (var id in this.zones) {
			var zone = document.getElementById(id);
			for (var child = zone ? zone.firstChild : null; child; child = child.nextSibling) {
				if (child.nodeType == 1 && this.objects[child.id]) {
					entries.push(child.id + "=" + id);
				}
			}
		}
		for (var objectId in this.objects) {
			var element = document.getElementById(objectId);
			if (!this.zoneOf(element) && element.style.position == "absolute") {
				entries.push(objectId + "=@" + parseInt(element.style.left, 10) + "," + parseInt(element.style.top, 10));
			}
		}
		return entries.join(";");
	}
};
