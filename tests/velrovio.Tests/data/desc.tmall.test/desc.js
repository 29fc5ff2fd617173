var desc='<p><img src="https://img.tmall.test/d1.jpg"><img src="https://img.tmall.test/d2.jpeg"></p>';
