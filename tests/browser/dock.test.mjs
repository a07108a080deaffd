// Drag and drop in a real browser (Debian's Chromium) on the C# site that serve.sh started.
import { test, before, after } from 'node:test';
import assert from 'node:assert/strict';
import { chromium } from 'playwright-core';

const site = `http://127.0.0.1:${process.env.CS_PORT || 8081}/`;
let browser;

before(async () => {
	browser = await chromium.launch({
		executablePath: '/usr/bin/chromium',
		args: ['--no-sandbox', '--disable-gpu', '--disable-quic', '--no-first-run', '--disable-background-networking', '--disable-component-update', '--disable-sync']
	});
});

after(() => browser.close());

async function open(path) {
	const page = await browser.newPage();
	page.on('pageerror', (error) => assert.fail(error.message));
	await page.goto(site + path);
	return page;
}

// Presses the pointer on the handle and moves it to (x, y), or to a point inside an element.
async function drag(page, handle, to, dx = 10, dy = 10) {
	const from = await page.locator(handle).boundingBox();
	const target = typeof to === 'string' ? await page.locator(to).boundingBox() : { x: to[0], y: to[1] };
	await page.mouse.move(from.x + 5, from.y + 5);
	await page.mouse.down();
	await page.mouse.move(target.x + dx, target.y + dy, { steps: 8 });
}

async function drop(page) {
	await page.mouse.up();
	await page.waitForTimeout(500);
}

const zoneOf = (page, id) => page.evaluate((id) => document.getElementById(id).parentNode.id, id);

test('a dropped object stays in its new zone after a postback', async () => {
	const page = await open('Dock/Examples/DockingZoneObjectPos/Default.aspx');
	const zone = await page.locator('#RadDockingZone2').boundingBox();
	await drag(page, '#RadDockableObject1_TitleBar', [zone.x + 20, zone.y + zone.height - 5], 0, 0);
	await drop(page);
	assert.match(await page.inputValue('#RadDockingManager1'), /RadDockableObject3=RadDockingZone2;RadDockableObject1=RadDockingZone2/);
	await Promise.all([page.waitForNavigation(), page.click('#Button1')]);
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'RadDockingZone2');
	await page.close();
});

test('a drop on a zone the object is not allowed in leaves it where it was', async () => {
	const page = await open('AllowedDockingZones/Default.aspx');
	const layout = await page.inputValue('#RadDockingManager1');
	await drag(page, '#RadDockableObject1_TitleBar', '#RadDockingZone3');
	assert.match(await page.textContent('.RadDockToolTip'), /Zones 1 and 2: back to its place/);
	await drop(page);
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'RadDockingZone1');
	assert.equal(await page.inputValue('#RadDockingManager1'), layout);

	await drag(page, '#RadDockableObject1_TitleBar', '#RadDockingZone2');
	await drop(page);
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'RadDockingZone2');
	await page.close();
});

test('an object dropped outside every zone floats there after a postback', async () => {
	const page = await open('Dock/Examples/DockingZoneObjectPos/Default.aspx');
	await drag(page, '#RadDockableObject2_TitleBar', [500, 300]);
	await drop(page);
	await Promise.all([page.waitForNavigation(), page.click('#Button1')]);
	const box = await page.locator('#RadDockableObject2').boundingBox();
	assert.equal(await zoneOf(page, 'RadDockableObject2'), 'form1');
	assert.ok(Math.abs(box.x - 495) < 15 && Math.abs(box.y - 295) < 15, JSON.stringify(box));
	await page.close();
});

test('the docking mode decides where an object may go', async () => {
	const page = await open('Behaviors/Default.aspx');
	await drag(page, '#Raddockableobject3_TitleBar', [600, 400]);
	await drop(page);
	assert.equal(await zoneOf(page, 'Raddockableobject3'), 'RadDockingZone2');

	await drag(page, '#RadDockableObject2_TitleBar', '#RadDockingZone2');
	await drop(page);
	assert.equal(await zoneOf(page, 'RadDockableObject2'), 'RadDockingZone1');
	await page.close();
});

test('nothing drags while docking is disabled on the page', async () => {
	const page = await open('Dock/Examples/MyPortal/DefaultCS.aspx');
	await Promise.all([page.waitForNavigation(), page.click('#btnSave')]);
	await drag(page, '#RadDockableObject1_TitleBar', '#Raddockingzone2');
	await drop(page);
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'RadDockingZone1');
	await page.close();
});

test('an outline moves instead of the object when content is not shown', async () => {
	const page = await open('ShowContentWhileDragging/DefaultCS.aspx');
	await Promise.all([page.waitForNavigation(), page.click('#ChkShowContentWhileDragging')]);
	await drag(page, '#RadDockableObject1_TitleBar', '#RadDockingZone2');
	assert.equal(await page.locator('.RadDockOutline').count(), 1);
	assert.equal(await page.evaluate(() => document.getElementById('RadDockableObject1').style.transform), '');
	assert.match(await page.textContent('.RadDockToolTip'), /Object 1: dock in RadDockingZone2/);
	await drop(page);
	assert.equal(await page.locator('.RadDockOutline').count(), 0);
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'RadDockingZone2');
	await page.close();
});

test('a dropped object glides to its place only while effects are on', async () => {
	const page = await open('Dock/Examples/Effects/Default.aspx');
	const transform = () => page.evaluate(() => document.getElementById('RadDockableObject1').style.transform);
	await drag(page, '#RadDockableObject1_TitleBar', '#Raddockingzone4', 40, 10);
	await page.mouse.up();
	assert.notEqual(await transform(), '');
	await page.waitForTimeout(600);
	assert.equal(await transform(), '');

	await page.fill('#txtUpdateRate', '0');
	await Promise.all([page.waitForNavigation(), page.click('#btnApply')]);
	await drag(page, '#RadDockableObject1_TitleBar', '#RadDockingZone2', 40, 10);
	await page.mouse.up();
	await page.waitForFunction(() => !document.getElementById('RadDockableObject1').style.transform, null, { timeout: 5000 });

	await Promise.all([page.waitForNavigation(), page.click('#chkEffects')]);
	await drag(page, '#RadDockableObject1_TitleBar', '#RadDockingZone1', 40, 10);
	await page.mouse.up();
	assert.equal(await transform(), '');
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'RadDockingZone1');
	await page.close();
});

test('grips drag an object, and a horizontal zone lines it up where it is dropped', async () => {
	const page = await open('Grips/Default.aspx');
	assert.ok((await page.locator('#RadDockableObject2').boundingBox()).width > 100);
	await drag(page, '#RadDockableObject3 td.RadDockGripLeft', '#RadDockableObject1', 2, 20);
	await drop(page);
	assert.match(await page.inputValue('#RadDockingManager1'), /^RadDockableObject3=RadDockingZone1;RadDockableObject1=RadDockingZone1;/);

	await drag(page, '#RadDockableObject1 td.RadDockGripLeft', '#Raddockingzone5');
	await drop(page);
	assert.equal(await zoneOf(page, 'RadDockableObject1'), 'Raddockingzone5');
	await page.close();
});
